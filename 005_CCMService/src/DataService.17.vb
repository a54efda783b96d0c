' Turns XML record lists into DataSet tables and runs conversion queries against Oracle, reducing
' each query's result row to a text-and-success pair. XElementToDataSet is shared and stands
' alone. ConvertSafetyRecord first needs CreateMetaDataCache to succeed for the query name, then
' passes a branch-specific set of the mcNode fields to LoadAppDataTable. Results are Tuple(Of
' String, Boolean), where Item2 signals success and Item1 carries an identifier, a message or
' empty text.
Imports System.ServiceModel.Activation
Imports System.Security.Claims
Imports System.Security.Principal
Imports Oracle.ManagedDataAccess.Client
Imports System.Linq.Expressions
Imports CCMService.Entity
Imports CCMService.Authentication
Imports System.IO.Compression
Imports System.Web
Imports System.Web.Configuration
Imports System.Web.Compilation
Imports System.Web.Script.Serialization
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Configuration.ConfigurationManager
Imports System.Text.Json
Imports CCMService.Common
Imports TORVEDOR

Partial Public Class DataService
    Implements IDataService

    ''' <summary>
    ''' Instance state that ConvertSafetyRecord only reads. Each entity branch passes a different
    ''' group and order of these fields as LoadAppDataTable arguments.
    ''' </summary>
    Private mcNode1 As String
    Private mcNode2 As String
    Private mcNode3 As String
    Private mcNode4 As String
    Private mcNode5 As String
    Private mcNode6 As String
    Private mcNode7 As String
    Private mcNode8 As String
    Private mcNode9 As String
    Private mcNode10 As String
    Private mcNode11 As String
    Private mcNode12 As String
    Private mcNode13 As String

    ''' <summary>
    ''' Builds one string-typed DataTable named lctagname. Columns come from the first matching
    ''' element's descendants, and there is one row per element of that name anywhere under
    ''' xeRecordsList.
    ''' </summary>
    Public Shared Function XElementToDataSet(ByVal xeRecordsList As XElement, lctagname As String) As DataSet

        ' Any exception is swallowed and the function returns Nothing. For example, Columns.Add
        ' throws on a duplicate name when a record has two descendants with the same name.
        Try
            Dim ds As New DataSet("newDataSet")
            ' Descendants searches all depths, so every element named lctagname rebuilds a table.
            ' Only the first is kept because of the Contains check before Tables.Add. With no
            ' match, the DataSet comes back with no tables.
            For Each element As XElement In xeRecordsList.Descendants()
                If element.Name = lctagname Then
                    Select Case (1)
                        Case 1

                            '1. Create a new DataTable
                            Dim dt As New DataTable()

                            ' For each XElement, the parent node is the one that needs to be used to create the datatable
                            For Each item As XElement In element.Descendants()
                                'Add all the columns that need to be populated into the datatable
                                dt.Columns.Add(New System.Data.DataColumn(item.Name.ToString, GetType(String)))
                            Next

                            'Populate the rows into the data table
                            For Each item As XElement In From t In xeRecordsList.Descendants(element.Name.ToString)
                                ' Each matching element gives one row, even if it shares no column
                                ' with the first record.
                                Dim row As DataRow = dt.NewRow

                                'Each XElement that comes in will have all the columns that are a part of the table 
                                'that was created above. Hence we can just assign them directly
                                For Each itm As XElement In item.Descendants()
                                    ' Values whose names were not columns of the first record are
                                    ' dropped. For example, if the first record has A and B and a
                                    ' later one has A and C, C is ignored and that row's B stays
                                    ' DBNull.
                                    Dim isColPresent As Boolean = False
                                    ' If table contains item then assign else there is an error
                                    For Each dc As DataColumn In dt.Columns
                                        If dc.ColumnName = itm.Name.ToString Then
                                            isColPresent = True
                                            Exit For
                                        End If
                                    Next
                                    If isColPresent = True Then
                                        ' Value joins all nested text, so a child that has its own
                                        ' children stores their combined text. Those nested
                                        ' children also get their own columns.
                                        row(itm.Name.ToString) = itm.Value
                                    End If
                                Next
                                'Add the populated row back to the table
                                dt.Rows.Add(row)
                            Next
                            'Add the table name
                            dt.TableName = lctagname
                            If Not ds.Tables.Contains(lctagname) Then ds.Tables.Add(dt)
                    End Select
                End If
            Next
            Return ds
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Convert Record
    ''' </summary>
    ''' <param name="recordName"></param>
    ''' <param name="infor_data"></param>
    ''' <param name="entityname"></param>
    ''' <param name="queryName"></param>
    ''' <param name="oracleConn"></param>
    ''' <param name="EventType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ConvertSafetyRecord(ByVal recordName As String, ByVal infor_data As String, ByVal entityname As String, ByVal queryName As String, ByVal oracleConn As OracleConnection, ByVal EventType As String) As Tuple(Of String, Boolean)
        ' Returns Nothing when the result has no rows, when the expected columns are absent,
        ' except in the claim branch, or when entityname matches no case.
        Try
            ' The check runs before any query, and a failure here is reported as (message, False).
            If CreateMetaDataCache(queryName) = False Then
                Return New Tuple(Of String, Boolean)("Metadata cache not found.", False)
            End If
            Dim resultDataTable As New DataTable
            Select Case (entityname)
                Case cEnittySODocument, cEnittySONotification, cEnittySOCases
                    'Result.Item1 = DataTable
                    'Result.Item2 = Error Message
                    If infor_data = "CASE" Then
                        ' The CASE request uses mcNode10 for two separate arguments and an empty
                        ' final argument.
                        Dim result = LoadAppDataTable(queryName, infor_data, entityname, mcNode10, mcNode12, mcNode10, mcNode13, mcNode11, "", oracleConn, EventType)

                        resultDataTable = result.Item1
                        If resultDataTable Is Nothing Then
                            Return New Tuple(Of String, Boolean)(result.Item2, False)
                        End If

                        ' With zero rows nothing is returned here, so the caller receives Nothing.
                        If resultDataTable.Rows.Count > 0 Then
                            If resultDataTable.Columns.Contains(cDataKey) And resultDataTable.Columns.Contains(cColumn_Row_Id) Then
                                ' Every path in the loop body returns, so only row 0 decides the
                                ' result.
                                For rowIdx As Integer = 0 To resultDataTable.Rows.Count - 1
                                    Dim LdFileNo As String = resultDataTable.Rows(rowIdx).Item(recFile_No).ToString.Trim
                                    Dim DataKey As String = resultDataTable.Rows(rowIdx)(cDataKey).ToString.Trim
                                    Dim val_CASE_NUM As String = resultDataTable.Rows(rowIdx)(cColumn_Row_Id).ToString.Trim

                                    ' A row id equal to cInvalid counts as success with no
                                    ' identifier, giving ("", True).
                                    If val_CASE_NUM = cInvalid Then
                                        Return New Tuple(Of String, Boolean)(String.Empty, True)
                                    Else
                                        'only one record expected
                                        Return New Tuple(Of String, Boolean)(val_CASE_NUM, True)
                                    End If
                                Next
                            Else
                                Return New Tuple(Of String, Boolean)(result.Item2, False)
                            End If
                        End If
                    Else
                        ' Non-CASE requests for the same entities use nodes 1 to 5 and expect
                        ' REC_STATUS and REC_ID columns.
                        Dim result = LoadAppDataTable(queryName, infor_data, entityname, mcNode1, mcNode3, mcNode1, mcNode4, mcNode2, mcNode5, oracleConn, EventType)
                        resultDataTable = result.Item1
                        If resultDataTable Is Nothing Then
                            Return New Tuple(Of String, Boolean)(result.Item2, False)
                        End If

                        If resultDataTable.Rows.Count > 0 Then
                            If resultDataTable.Columns.Contains("REC_STATUS") And resultDataTable.Columns.Contains("REC_ID") Then
                                'there will be only one record
                                Dim recStatus As String = resultDataTable.Rows(0).Item("REC_STATUS").ToString.Trim
                                Dim recId As String = resultDataTable.Rows(0).Item("REC_ID").ToString.Trim
                                ' Trace: status OK with id EXISTS gives ("EXISTS", True). Status
                                ' OK with id 42 gives ("42", False). Any other status gives ("",
                                ' True) whatever the id.
                                If recStatus = "OK" Then
                                    If recId = "EXISTS" Then
                                        Return New Tuple(Of String, Boolean)(recId, True)
                                    Else
                                        Return New Tuple(Of String, Boolean)(recId, False)
                                    End If
                                Else
                                    Return New Tuple(Of String, Boolean)(String.Empty, True)
                                End If
                            End If
                        End If
                    End If
                Case cEnittySOClaimAdminDocs, cEnittysoClmPaymentsDocuments, cEnittysoClmPayments
                    ' Claim entities pass nodes 6 to 9 with two empty arguments, and they expect
                    ' RESULT_STATUS and RESULT_MESSAGE.
                    Dim result = LoadAppDataTable(queryName, infor_data, entityname, mcNode7, mcNode9, mcNode6, mcNode8, "", "", oracleConn, EventType)
                    resultDataTable = result.Item1
                    If resultDataTable Is Nothing Then
                        Return New Tuple(Of String, Boolean)(result.Item2, False)
                    End If

                    If resultDataTable.Rows.Count > 0 Then
                        If resultDataTable.Columns.Contains("RESULT_STATUS") And resultDataTable.Columns.Contains("RESULT_MESSAGE") Then
                            'there will be only one record
                            Dim resultStatus As String = resultDataTable.Rows(0).Item("RESULT_STATUS").ToString.Trim
                            Dim resultMessage As String = resultDataTable.Rows(0).Item("RESULT_MESSAGE").ToString.Trim
                            ' Only the exact trimmed text SUCCESS counts as success, and the
                            ' message is then discarded.
                            If resultStatus = "SUCCESS" Then
                                Return New Tuple(Of String, Boolean)(String.Empty, True)
                            Else
                                Return New Tuple(Of String, Boolean)(resultMessage, False)
                            End If
                        End If
                        ' This runs when either status column is absent, so the message is read
                        ' without a column check. If RESULT_MESSAGE is missing, the access throws
                        ' and the Catch returns that exception text with False.
                        Dim messageValue As String = resultDataTable.Rows(0).Item("RESULT_MESSAGE").ToString.Trim
                        Return New Tuple(Of String, Boolean)(messageValue, False)
                    End If
            End Select

        Catch ex As Exception
            ' The log entry names recordName and includes the stack trace, while the caller
            ' receives only ex.Message with False.
            LogException(LogCategory.Exception, "Data Convert_SoRecord :" & recordName & " : " & ex.Message & " Stacktrace : " & ex.StackTrace)
            Return New Tuple(Of String, Boolean)(ex.Message, False)
        End Try
    End Function

End Class

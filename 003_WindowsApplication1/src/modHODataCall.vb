' Carries out the HO side of the data calls on an LDconnection held in a module field. Each query
' or procedure call passes the logged-in user's id, password and first data string from the global
' login values. HO_LD_Connect creates that connection, so it must run before any other call here
' except HO_DP_Connect, which uses a throwaway connection. The table and data set reads check the
' status text the connection fills in, where "99" in the first two characters means success, and
' they log and show any other status.
Option Compare Text

Imports System.Configuration
Imports System.Data
Imports WindowsApplication1.Generalmodule
Imports CCMService.Common
Imports CCMService.Common.Logger

Module modHODataCall
    ''' <summary>
    ''' Set by each HO_LD_Connect and read by every later call here. Before the first connect it is
    ''' Nothing, so those calls throw.
    ''' </summary>
    Private moRKConnection As LDconnection
    Private AppCalledFromString As String = "@#$*&^MAIN*&*(&$%&^%"
    Private BranchCode As String = String.Empty

    Friend Function HO_LD_Connect(pcUserID As String, pcUserPwd As String, pcDataString As String, ByRef pcErrorMessage As String) As Boolean
        ' Each connect replaces the module's connection object, so later calls use the newest one.
        ' The log line records the user and data string but not the password.
        moRKConnection = New LDconnection()
        If ConfigurationManager.AppSettings("WriteLog") = "Y" Then
            WriteLog(LogCategory.EXE, pcUserID & "~" & pcDataString)
        End If
        Return moRKConnection.LD_Connect(pcUserID, pcUserPwd, pcDataString, pcErrorMessage)
    End Function

    Friend Function HO_DP_Connect(pcUserID As String, pcUserPwd As String, pcDataString As String, ByRef pcErrorMessage As String) As Boolean
        Dim loconnection As LDconnection
        Try
            ' A separate connection tests the credentials and is closed at once, leaving
            ' moRKConnection untouched. An exception goes to CatchOperations, and the result stays
            ' False.
            loconnection = New LDconnection()
            HO_DP_Connect = loconnection.LD_Connect(pcUserID, pcUserPwd, pcDataString, pcErrorMessage)
            loconnection.LD_Disconnect()
            loconnection = Nothing
        Catch ex As Exception
            CatchOperations(ex)
        End Try

    End Function

    Friend Function HO_LD_Disconnect() As Boolean
        Return moRKConnection.LD_Disconnect
    End Function

    Friend Function HO_LD_Execute(p_SQL As String) As String
        Return moRKConnection.LD_Execute(p_SQL, gcUserId, gcUserPass, gcDataString(0))
    End Function

    Friend Function HO_LD_Scalar(p_SQL As String) As String
        Return moRKConnection.LD_Scalar(p_SQL, gcUserId, gcUserPass, gcDataString(0))
    End Function

    Friend Function HO_LD_ExecuteBlob(p_SQL As String, parameterName As String, FileFullname As String) As String
        Return moRKConnection.LD_ExecuteBlob(p_SQL, 0, gcUserId, gcUserPass, gcDataString(0), parameterName, FileFullname)
    End Function

    Friend Function HO_LD_DataTable(p_SQL As String, ByRef p_Errormessage As String) As DataTable
        Dim ldtTemp As DataTable
        ldtTemp = moRKConnection.LD_DataTable(p_SQL, gcUserId, gcUserPass, gcDataString(0), p_Errormessage, Nothing)
        If ConfigurationManager.AppSettings("WriteLog") = "Y" Then WriteLog(LogCategory.SQL, p_SQL)
        ' The status needs at least two characters. On any code other than 99, the error and query
        ' are logged and then shown with the code's two characters cut off, so "01bad table" shows
        ' "bad table". The table is still returned.
        If p_Errormessage.Substring(0, 2) <> "99" Then
            WriteLog(LogCategory.ERR, p_Errormessage.Trim)
            WriteLog(LogCategory.SQL, p_SQL)
            Errormanager.DisplayError(ERRMSG.ERR0, p_Errormessage.Substring(2) & " Query :- " & p_SQL, " ", "ZENSATRO: modHODataCall", gcUserId)
        End If

        Return ldtTemp
    End Function

    Friend Function HO_LD_ExecProcedure(p_SPName As String, p_Parameter As ArrayList, p_CalledFrom As Long)
        If ConfigurationManager.AppSettings("WriteLog") = "Y" Then WriteLog(LogCategory.EXE, CryptingEngine.Encrypt(p_SPName))
        HO_LD_ExecProcedure = moRKConnection.LD_ExecProcedure(p_SPName, p_Parameter, gcUserId, gcUserPass, gcDataString(0), p_CalledFrom, Nothing)
    End Function

    Friend Function HO_LD_ExecProcedureTemp(p_SPName As String, p_Parameter As ArrayList, p_CalledFrom As Long, pTempTables As ArrayList, ByRef pcErrMessage As String) As Data.DataSet
        Try
            Return moRKConnection.LD_ExecProcedureTemp(p_SPName, p_Parameter, gcUserId, gcUserPass, gcDataString(0), p_CalledFrom, pTempTables, pcErrMessage)
        Catch ex As Exception
            ' An exception is passed to CatchOperations, and the function then returns Nothing.
            CatchOperations(ex)
        End Try


    End Function

    Friend Function HO_LD_DataSet(p_Records As ArrayList, ByRef p_Errormessage As String) As DataSet
        Dim ldtTemp As New DataSet
        ldtTemp = moRKConnection.LD_DataSet(gcUserId, gcUserPass, gcDataString(0), p_Records, p_Errormessage, Nothing)

        If p_Errormessage.Substring(0, 2) <> "99" Then
            WriteLog(LogCategory.ERR, p_Errormessage.Trim)
            ' Here the shown message starts at the eighth character of the status text, and the
            ' data set is returned whatever the status.
            Errormanager.DisplayError(ERRMSG.ERR0, p_Errormessage.Substring(7), " ", "ZENSATRO: modHODataCall", gcUserId)
        End If

        Return ldtTemp
    End Function

    Friend Function HO_LD_SaveLayOut(p_ReportId As Integer, p_XMLFileName As String, p_LayoutName As String, p_IsDefault As Boolean) As Boolean

        Return HO_LD_SaveLayOut
    End Function

    Friend Function HO_LD_Ticker(p_SQL As String, ByRef p_Errormessage As String) As DataTable
        Dim ldtTemp As New DataTable
        ' Unlike HO_LD_DataTable, there is no status check or logging here, so the caller must
        ' read p_Errormessage itself.
        ldtTemp = moRKConnection.LD_DataTable(p_SQL, gcUserId, gcUserPass, gcDataString(0), p_Errormessage, Nothing)

        Return ldtTemp
    End Function
End Module

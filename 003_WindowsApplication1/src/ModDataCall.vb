' Routes every data call to one of two back ends, chosen by the global gLoginType: the HO
' functions, which work through a directly held LDconnection, or the Branch functions, which go
' through the shared CCM service client. The connect call for the chosen type must run first,
' because every later call uses the connection or client it leaves behind. When gLoginType is
' neither HO nor Branch, each function returns its type's default (False or Nothing) without
' calling anything.
Option Compare Text

Imports System.Data
Imports WindowsApplication1.Generalmodule
Imports CCMService.Common.Logger


Module ModDataCall
    Friend Function LD_Connect(p_UserName As String, p_Password As String, p_DataString As String, ByRef pcErrorMessage As String) As Boolean

        Try
            If gLoginType = Generalmodule.LoginType.HO Then
                LD_Connect = HO_LD_Connect(p_UserName, p_Password, p_DataString, pcErrorMessage)
            ElseIf gLoginType = Generalmodule.LoginType.Branch Then
                ' For a branch login the third argument goes on as the service address, not as a
                ' database data string.
                LD_Connect = Branch_LD_Connect(p_UserName, p_Password, p_DataString, pcErrorMessage)
            End If
        Catch ex As Exception
            ' Any exception is handed to CatchOperations, and the function then returns False.
            CatchOperations(ex)
        End Try

    End Function

    ''' <summary>
    ''' Checks the credentials on a connection of its own, so in both paths the session's stored
    ''' connection or shared service client is left as it was.
    ''' </summary>
    Friend Function DP_Connect(p_UserName As String, p_Password As String, p_DataString As String, ByRef pcErrorMessage As String) As Boolean
        If gLoginType = Generalmodule.LoginType.HO Then
            DP_Connect = HO_DP_Connect(p_UserName, p_Password, p_DataString, pcErrorMessage)
        ElseIf gLoginType = Generalmodule.LoginType.Branch Then
            DP_Connect = Branch_DP_Connect(p_UserName, p_Password, p_DataString, pcErrorMessage)
        Else
            'NA
        End If
    End Function

    Friend Function LD_Disconnect() As Boolean

        If gLoginType = Generalmodule.LoginType.HO Then
            LD_Disconnect = HO_LD_Disconnect()
        ElseIf gLoginType = Generalmodule.LoginType.Branch Then
            LD_Disconnect = Branch_LD_Disconnect()
        Else
            'NA
        End If

    End Function


    Friend Function LD_Execute(p_SQL As String) As String
        If gLoginType = Generalmodule.LoginType.HO Then
            LD_Execute = HO_LD_Execute(p_SQL)
        ElseIf gLoginType = Generalmodule.LoginType.Branch Then
            ' The branch path sends the SQL encrypted. When the service channel is not open, it
            ' shows a message and returns Nothing.
            LD_Execute = Branch_LD_Execute(p_SQL)
        Else
            'NA
        End If
    End Function

    Friend Function LD_Scalar(p_SQL As String) As String
        If gLoginType = Generalmodule.LoginType.HO Then
            LD_Scalar = HO_LD_Scalar(p_SQL)
        ElseIf gLoginType = Generalmodule.LoginType.Branch Then
            LD_Scalar = Branch_LD_Scalar(p_SQL)
        Else
            'NA
        End If
    End Function

    Friend Function LD_ExecuteBlob(p_SQL As String, parameterName As String, FileFullname As String) As String
        If gLoginType = Generalmodule.LoginType.HO Then
            LD_ExecuteBlob = HO_LD_ExecuteBlob(p_SQL, parameterName, FileFullname)
        ElseIf gLoginType = Generalmodule.LoginType.Branch Then
            ' The branch path first uploads the file to the service's upload address, then runs
            ' the query that names the file.
            LD_ExecuteBlob = Branch_LD_ExecuteBlob(p_SQL, parameterName, FileFullname)
        Else
            'NA
        End If
    End Function

    Friend Function LD_DataTable(p_SQL As String, p_UserName As String, p_Password As String, p_DataString As String, ByRef p_Errormessage As String) As DataTable
        Dim ldtTemp As DataTable

        ' The two paths differ on a failed status. The HO path shows the error and still returns
        ' what the connection gave, while the branch path shows it and returns Nothing. A branch
        ' answer starting "Number of record found" counts as status 99.
        If gLoginType = Generalmodule.LoginType.HO Then
            ldtTemp = HO_LD_DataTable(p_SQL, p_Errormessage)
            Return ldtTemp
        ElseIf gLoginType = Generalmodule.LoginType.Branch Then
            ldtTemp = Branch_LD_DataTable(p_SQL, p_Errormessage)
            Return ldtTemp
        Else
            'NA
        End If

    End Function

    Friend Function LD_DataSet(p_Records As ArrayList, ByRef p_Errormessage As String) As DataSet
        Dim ldsTemp As DataSet
        ' As with LD_DataTable, only the branch path returns Nothing once the status does not
        ' begin with "99".
        If gLoginType = Generalmodule.LoginType.HO Then
            ldsTemp = HO_LD_DataSet(p_Records, p_Errormessage)
            Return ldsTemp
        ElseIf gLoginType = Generalmodule.LoginType.Branch Then
            ldsTemp = Branch_LD_DataSet(p_Records, p_Errormessage)
            Return ldsTemp
        Else
            'NA
        End If
    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns Object. For a branch call with p_CalledFrom 3
    ''' this is the first table of the procedure's result set; otherwise it is whatever answer the
    ''' back end gives.
    ''' </summary>
    Friend Function LD_ExecProcedure(p_SPName As String, p_Parameter As ArrayList, p_UserName As String, p_Password As String, p_DataString As String, p_CalledFrom As Long)
        If gLoginType = Generalmodule.LoginType.HO Then
            LD_ExecProcedure = HO_LD_ExecProcedure(p_SPName, p_Parameter, p_CalledFrom)
        ElseIf gLoginType = Generalmodule.LoginType.Branch Then
            LD_ExecProcedure = Branch_LD_ExecProcedure(p_SPName, p_Parameter, p_CalledFrom)
        Else

        End If
    End Function

    Friend Function LD_ExecProcedureTemp(p_SPName As String, p_Parameter As ArrayList, p_CalledFrom As Long, pTempTables As ArrayList, ByRef p_Errormessage As String) As Data.DataSet
        ' Exit Try leaves the block after the chosen call. An exception from either path goes to
        ' CatchOperations, and the function then returns Nothing.
        Try
            If gLoginType = Generalmodule.LoginType.HO Then
                LD_ExecProcedureTemp = HO_LD_ExecProcedureTemp(p_SPName, p_Parameter, p_CalledFrom, pTempTables, p_Errormessage)
                Exit Try
            ElseIf gLoginType = Generalmodule.LoginType.Branch Then
                LD_ExecProcedureTemp = Branch_LD_ExecProcedureTemp(p_SPName, p_Parameter, p_CalledFrom, pTempTables, p_Errormessage)
                Exit Try
            Else

            End If
        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Function

    Friend Function LD_SaveLayOut(p_ReportId As Integer, p_XMLFileName As String, p_LayoutName As String, p_IsDefault As Boolean) As Boolean
        If gLoginType = Generalmodule.LoginType.HO Then
            LD_SaveLayOut = HO_LD_SaveLayOut(p_ReportId, p_XMLFileName, p_LayoutName, p_IsDefault)
        ElseIf gLoginType = Generalmodule.LoginType.Branch Then
        Else

        End If
    End Function

    Friend Function LD_Ticker(p_SQL As String, ByRef p_Errormessage As String) As DataTable
        Dim ldtTemp As DataTable
        If gLoginType = Generalmodule.LoginType.HO Then
            ldtTemp = HO_LD_Ticker(p_SQL, p_Errormessage)
            Return ldtTemp
        ElseIf gLoginType = Generalmodule.LoginType.Branch Then
        Else
            'NA
        End If
    End Function
    Friend Function LDBranch_uploadFile(FileFullname As String) As String
        ' Only a branch login uploads. The function sets no value, so it returns Nothing either
        ' way, and a failure raised by WebClient.UploadFile is not caught here.
        If gLoginType = Generalmodule.LoginType.Branch Then
            Using client As New System.Net.WebClient()
                client.UploadFile(ServiceEndpoint.CCMServiceFileUploadUri, FileFullname)
            End Using

        End If

    End Function

End Module

' Routes every database operation to one of two backends, chosen on each call from the shared
' OraConnConString setting: DirectDataAccess for a direct Oracle connection or ServiceDataAccess
' for the web service. Several direct-path methods first decrypt the incoming SQL with
' CommonCryptoEngine and keep only the text before a decoded separator. A few of them also write
' the shared OraConnString value before testing it. Option Compare Text makes every string
' comparison and Split in the module case-insensitive, including the checks against decoded
' values.
Option Compare Text

Imports WindowsApplication1
Imports DevExpress
Imports TORVEDOR
Imports CCMService.QueryEngine
Imports CCMService.Common
Imports CCMService.Entity
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography

Namespace Global.A
''' <summary>
''' No function ends with a final Return, so when OraConnConString matches neither mode, VB returns
''' the default for the result type. That is False for Boolean and Nothing for String, DataTable,
''' DataSet and Object.
''' </summary>
Module DataRouter

    ''' <summary>
    ''' Any exception from either backend goes to DisplayMessageData and is not rethrown, so the
    ''' caller then gets False. errorMessage is passed ByRef so the backend can fill it.
    ''' </summary>
    Friend Function Connect(ByVal userId As String, ByVal password As String, ByVal dataSource As String, ByRef errorMessage As String) As Boolean
        Try
            If (OraConnConString = ConnectionType.DirectOracle) Then
                Return DirectDataAccess.Connect(userId, password, dataSource, errorMessage, "")
            ElseIf (OraConnConString = ConnectionType.WebService) Then
                Return ServiceDataAccess.Connect(userId, password, dataSource, errorMessage)
            End If
        Catch ex As Exception
            DisplayMessageData(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' There is no Try here, unlike Connect, so backend exceptions reach the caller. connectOption
    ''' is forwarded only on the direct Oracle path.
    ''' </summary>
    Friend Function ConnectWithOption(ByVal userId As String, ByVal password As String, ByVal dataSource As String, ByRef errorMessage As String, ByVal connectOption As String) As Boolean
        If (OraConnConString = ConnectionType.DirectOracle) Then
            Return DirectDataAccess.ConnectWithOption(userId, password, dataSource, errorMessage, connectOption)
        ElseIf (OraConnConString = ConnectionType.WebService) Then
            Return ServiceDataAccess.ConnectWithOption(userId, password, dataSource, errorMessage)
        End If
    End Function

    Friend Function CheckConnection() As Boolean
        If (OraConnConString = ConnectionType.DirectOracle) Then
            Return DirectDataAccess.CheckConnection
        ElseIf (OraConnConString = ConnectionType.WebService) Then
            Return ServiceDataAccess.CheckConnection
        End If
    End Function

    Friend Function GetScalar(ByVal sqlText As String, Optional ByVal encrypted As String = Nothing) As String
        If (OraConnConString = ConnectionType.DirectOracle) Then
            ' OraConnString is assigned the same decoded value it is compared with on the next
            ' line. Under the direct mode the decryption branch therefore runs on every call, and
            ' other code reading OraConnString afterwards sees this value.
            OraConnString = EncodedStrings.Decode(38015)
            If (OraConnString = EncodedStrings.Decode(38015)) Then
                sqlText = CCMService.Common.CommonCryptoEngine.DecryptSql(sqlText, EncodedStrings.Decode(69177))
                ' Split with a limit of -1 returns every piece, and only element 0 is sent on.
                ' That is the decrypted text before the first separator, matched
                ' case-insensitively. If the separator does not occur, the array holds one element
                ' and the whole decrypted text is used.
                Dim sqlParts() As String = Split(sqlText, EncodedStrings.Decode(38018), -1, CompareMethod.Text)
                sqlText = String.Concat(sqlParts(0))
            End If
            Return DirectDataAccess.GetScalar(sqlText)
        ElseIf (OraConnConString = ConnectionType.WebService) Then
            ' The web service receives sqlText exactly as the caller passed it, without the
            ' decrypt-and-split step.
            Return ServiceDataAccess.GetScalar(sqlText)
        End If
    End Function

    ''' <summary>
    ''' On the direct path the query runs on the caller's OracleConnection. The service call takes
    ''' only the SQL text.
    ''' </summary>
    Friend Function GetScalarOnConnection(ByVal sqlText As String, ByVal connection As Oracle.ManagedDataAccess.Client.OracleConnection) As String
        If (OraConnConString = ConnectionType.DirectOracle) Then
            Return DirectDataAccess.GetScalarOnConnection(sqlText, connection)
        ElseIf (OraConnConString = ConnectionType.WebService) Then
            Return ServiceDataAccess.GetScalarOnConnection(sqlText)
        End If
    End Function
    Friend Function ExecuteCommand(ByVal sqlText As String) As String
        If (OraConnConString = ConnectionType.DirectOracle) Then
            Return DirectDataAccess.ExecuteCommand(sqlText)
        ElseIf (OraConnConString = ConnectionType.WebService) Then
            Return ServiceDataAccess.ExecuteCommand(sqlText)
        End If
    End Function
    Friend Function SaveFile(ByVal sqlText As String, ByVal fieldName As String, ByVal filePath As String) As String
        If (OraConnConString = ConnectionType.DirectOracle) Then
            Return DirectDataAccess.SaveFile(sqlText, fieldName, filePath)
        ElseIf (OraConnConString = ConnectionType.WebService) Then
            Return ServiceDataAccess.SaveFile(sqlText, fieldName, filePath)
        End If
    End Function

    Friend Function GetDataTable(ByVal sqlText As String, ByVal userId As String, ByVal password As String, ByVal dataSource As String, ByRef errorMessage As String, Optional ByVal encrypted As String = Nothing) As DataTable
        If (OraConnConString = ConnectionType.DirectOracle) Then
            ' encrypted is overwritten before the test, so the caller's argument never decides
            ' anything. Every direct-mode call decrypts and truncates sqlText just as GetScalar
            ' does.
            encrypted = EncodedStrings.Decode(38015)
            If (encrypted = EncodedStrings.Decode(38015)) Then
                sqlText = CCMService.Common.CommonCryptoEngine.DecryptSql(sqlText, EncodedStrings.Decode(69177))
                Dim sqlParts() As String = Split(sqlText, EncodedStrings.Decode(38018), -1, CompareMethod.Text)
                sqlText = String.Concat(sqlParts(0))
            End If
            Return DirectDataAccess.GetDataTable(sqlText, errorMessage)
        ElseIf (OraConnConString = ConnectionType.WebService) Then
            Return ServiceDataAccess.GetDataTable(sqlText, errorMessage)
        End If
    End Function

    Friend Function GetDataTableOnConnection(ByVal sqlText As String, ByVal userId As String, ByVal password As String, ByVal dataSource As String, ByRef errorMessage As String, ByVal connection As Oracle.ManagedDataAccess.Client.OracleConnection, Optional ByVal encrypted As String = Nothing) As DataTable
        If (OraConnConString = ConnectionType.DirectOracle) Then
            ' Here the caller's encrypted argument decides, compared case-insensitively. When it
            ' does not match, the SQL goes to the direct backend unchanged.
            If (encrypted = EncodedStrings.Decode(38015)) Then
                sqlText = CCMService.Common.CommonCryptoEngine.DecryptSql(sqlText, EncodedStrings.Decode(69177))
                Dim sqlParts() As String = Split(sqlText, EncodedStrings.Decode(38018), -1, CompareMethod.Text)
                sqlText = String.Concat(sqlParts(0))
            End If
            ' The caller's connection is passed to the direct layer together with the possibly
            ' decrypted text.
            Return DirectDataAccess.GetDataTableOnConnection(sqlText, errorMessage, connection)
        ElseIf (OraConnConString = ConnectionType.WebService) Then
            Return ServiceDataAccess.GetDataTableOnConnection(sqlText, errorMessage)
        End If
    End Function

    Friend Function GetDataTableAsUser(ByVal sqlText As String, ByVal userId As String, ByVal password As String, ByVal dataSource As String, ByRef errorMessage As String, Optional ByVal encrypted As String = Nothing) As DataTable
        If (OraConnConString = ConnectionType.DirectOracle) Then
            ' The encrypted check works as in GetDataTableOnConnection. The credentials are then
            ' forwarded to both backends, so the query runs under the supplied account instead of
            ' the current connection.
            If (encrypted = EncodedStrings.Decode(38015)) Then
                sqlText = CCMService.Common.CommonCryptoEngine.DecryptSql(sqlText, EncodedStrings.Decode(69177))
                Dim sqlParts() As String = Split(sqlText, EncodedStrings.Decode(38018), -1, CompareMethod.Text)
                sqlText = String.Concat(sqlParts(0))
            End If
            Return DirectDataAccess.GetDataTableAsUser(sqlText, userId, password, dataSource, errorMessage)
        ElseIf (OraConnConString = ConnectionType.WebService) Then
            Return ServiceDataAccess.GetDataTableAsUser(sqlText, userId, password, dataSource, errorMessage)
        End If
    End Function
    ''' <summary>
    ''' Each entry of sqlList goes to the backend as is. No statement here is decrypted.
    ''' </summary>
    Friend Function GetDataSet(ByVal sqlList As ArrayList, ByRef errorMessage As String) As DataSet
        If (OraConnConString = ConnectionType.DirectOracle) Then
            Return DirectDataAccess.GetDataSet(sqlList, errorMessage)
        ElseIf (OraConnConString = ConnectionType.WebService) Then
            Return ServiceDataAccess.GetDataSet(sqlList, errorMessage)
        End If
    End Function

    Friend Function ExecuteProcedure(ByVal procedureName As String, ByVal parameters As ArrayList, ByVal userId As String, ByVal password As String, ByVal dataSource As String, ByVal procedureFlag As Long) As Object
        If (OraConnConString = ConnectionType.DirectOracle) Then
            ' procedureFlag is passed on unchanged to either backend along with the parameter
            ' list.
            Return DirectDataAccess.ExecuteProcedure(procedureName, parameters, procedureFlag)
        ElseIf (OraConnConString = ConnectionType.WebService) Then
            Return ServiceDataAccess.ExecuteProcedure(procedureName, parameters, procedureFlag)
        End If
    End Function

    Friend Function ExecuteProcedureOnConnection(ByVal procedureName As String, ByVal parameters As ArrayList, ByVal userId As String, ByVal password As String, ByVal dataSource As String, ByVal procedureFlag As Long, ByVal connection As Oracle.ManagedDataAccess.Client.OracleConnection) As Object
        If (OraConnConString = ConnectionType.DirectOracle) Then
            Return DirectDataAccess.ExecuteProcedureOnConnection(procedureName, parameters, procedureFlag, connection)
        ElseIf (OraConnConString = ConnectionType.WebService) Then
            Return ServiceDataAccess.ExecuteProcedureOnConnection(procedureName, parameters, procedureFlag)
        End If
    End Function

    Friend Function ExecuteProcedureDataSet(ByVal procedureName As String, ByVal parameters As ArrayList, ByVal procedureFlag As Long, ByVal sqlStatements As ArrayList, ByRef errorMessage As String) As DataSet
        Try
            If (OraConnConString = ConnectionType.DirectOracle) Then
                ' As in GetScalar, the shared OraConnString is written and then tested against the
                ' same value, so every statement is decrypted in direct mode.
                OraConnString = EncodedStrings.Decode(38015)
                If (OraConnString = EncodedStrings.Decode(38015)) Then
                    ' Each entry is replaced in place. Because the ArrayList is shared by
                    ' reference, the caller's list holds the plain statements after the call. The
                    ' index is a Long, so CInt converts it for the ArrayList indexer.
                    For index As Long = 0 To sqlStatements.Count - 1
                        Dim statement As String = CStr(sqlStatements(CInt(index)))
                        ' The decoded key used here differs from the one used by GetScalar and
                        ' GetDataTable, so statements meant for this method must have been
                        ' encrypted with that other key.
                        statement = CCMService.Common.CommonCryptoEngine.DecryptSql(statement, EncodedStrings.Decode(68603))
                        Dim plainStatement As String
                        ' As with single statements, only the text before the first separator
                        ' survives. A statement without the separator is kept whole.
                        Dim statementParts() As String = Split(statement, EncodedStrings.Decode(38018), -1, CompareMethod.Text)
                        plainStatement = String.Concat(statementParts(0))
                        sqlStatements(CInt(index)) = plainStatement
                        plainStatement = ""
                    Next
                End If
                ' The backend receives the same list object, now holding decrypted text, together
                ' with the procedure name, parameters and flag.
                Return DirectDataAccess.ExecuteProcedureDataSet(procedureName, parameters, procedureFlag, sqlStatements, errorMessage)
            ElseIf (OraConnConString = ConnectionType.WebService) Then
                Return ServiceDataAccess.ExecuteProcedureDataSet(procedureName, parameters, procedureFlag, sqlStatements, errorMessage)
            End If
        Catch ex As Exception
            ' The exception is displayed and the function returns Nothing. If decryption failed
            ' partway through the loop, earlier entries of the caller's list have already been
            ' replaced.
            DisplayMessageData(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Unlike ExecuteProcedureDataSet, this method does not decrypt the statements. Any exception
    ''' sets errorMessage to its message and yields Nothing.
    ''' </summary>
    Friend Function ExecuteProcedureDataSetOnConnection(ByVal procedureName As String, ByVal parameters As ArrayList, ByVal procedureFlag As Long, ByVal sqlStatements As ArrayList, ByRef errorMessage As String, ByVal connection As Oracle.ManagedDataAccess.Client.OracleConnection) As DataSet
        Try
            If (OraConnConString = ConnectionType.DirectOracle) Then
                Return DirectDataAccess.ExecuteProcedureDataSetOnConnection(procedureName, parameters, procedureFlag, sqlStatements, errorMessage, connection)
            ElseIf (OraConnConString = ConnectionType.WebService) Then
                Return ServiceDataAccess.ExecuteProcedureDataSetOnConnection(procedureName, parameters, procedureFlag, sqlStatements, errorMessage)
            End If
        Catch ex As Exception
            ' The exception message overwrites whatever the backend may already have written to
            ' errorMessage.
            errorMessage = ex.Message
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' On the direct path the Boolean from DirectDataAccess.UpdateSetting is returned as the
    ''' result, with the id, key, value and enabled flag passed straight through.
    ''' </summary>
    Friend Function UpdateSetting(ByVal settingId As Integer, ByVal settingKey As String, ByVal settingValue As String, ByVal enabled As Boolean) As Boolean
        If (OraConnConString = ConnectionType.DirectOracle) Then
            Return DirectDataAccess.UpdateSetting(settingId, settingKey, settingValue, enabled)
        ElseIf (OraConnConString = ConnectionType.WebService) Then
        End If
    End Function

    ''' <summary>
    ''' No decryption happens here, unlike GetDataTable, so sqlText must already be plain SQL when
    ''' it reaches DirectDataAccess.QueryTable.
    ''' </summary>
    Friend Function QueryTable(ByVal sqlText As String, ByRef errorMessage As String) As DataTable
        If (OraConnConString = ConnectionType.DirectOracle) Then
            Return DirectDataAccess.QueryTable(sqlText, errorMessage)
        ElseIf (OraConnConString = ConnectionType.WebService) Then
        End If
    End Function

    ''' <summary>
    ''' The upload is done only in web-service mode. The function contains no Return, so every
    ''' caller receives Nothing whatever the upload does.
    ''' </summary>
    Friend Function UploadFile(ByVal filePath As String) As String
        If (OraConnConString = ConnectionType.WebService) Then

            Dim uploadClient As New Net.WebClient

            Try
                ' WebClient.UploadFile sends the file at filePath to ServiceSettings.UploadUrl and
                ' returns the server's response bytes. Here they are held only in a local. A
                ' failed upload throws, and the exception propagates to the caller.
                Dim response As Byte() = uploadClient.UploadFile(ServiceSettings.UploadUrl, filePath)
            Finally
                ' The Finally block disposes the client whether or not the upload threw.
                If (Not uploadClient Is Nothing) Then uploadClient.Dispose()
            End Try
        End If
    End Function
End Module
End Namespace

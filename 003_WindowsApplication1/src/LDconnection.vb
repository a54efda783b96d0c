Option Compare Text
Imports System.Reflection
Imports System.Text
Imports System.Text.RegularExpressions
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' One instance owns one shared connection in gConnectionOpen, and most methods that take no
''' connection argument run their commands on it, so calls on the same instance share its session.
''' </summary>
Public Class LDconnection
    ''' <summary>
    ''' Starts as an unopened connection with no connection string, so the first State check in any
    ''' method finds it Closed and triggers LD_Connect. LD_Connect and Ldchangepassword assign a new
    ''' OracleConnection here instead of reopening this one, and any code still holding the old
    ''' reference keeps the old object.
    ''' </summary>
    Public gConnectionOpen As OracleConnection = New OracleConnection()
    ''' <summary>
    ''' Decrypted once when the instance is created; GetLineNumber uses the result as its
    ''' regular-expression pattern.
    ''' </summary>
    Public lcStringLine As String = Cryption.decrypt("E50249286213F9CEAE08F2BDC5C7BD86", "23DFEBDFF45D6E2B")
    ''' <summary>
    ''' Decrypted once per instance and placed in front of ex.Message in the error text that the
    ''' Catch blocks of the data methods build.
    ''' </summary>
    Dim ConnectionError As String = Cryption.decrypt("1BD54C4E8BDF1467CF35D6695BCBA015D35C41F7F84A5B4D", "23DFEBDFF45D6E2B")
    ''' <summary>
    ''' Decrypted once per instance; the Catch blocks put it just before the current method's name
    ''' in their error text.
    ''' </summary>
    Dim MessError As String = Cryption.decrypt("822459C1CB812F29536E651E22733342", "23DFEBDFF45D6E2B")
    ''' <summary>
    ''' Decrypted once per instance and compared with the five characters that follow the
    ''' two-character code in a procedure's first output; on a warning code a match forces rollback
    ''' in ProcessExecuteResultsT1 and ProcessExecuteResultsTA1.
    ''' </summary>
    Dim ValueCrDbVar As String = Cryption.decrypt("E6376EC58990CE7CA2AE52936ACCB2DE", "23DFEBDFF45D6E2B")

    ''' <summary>
    ''' Runs several encrypted queries and gathers their results into one DataSet: each entry of
    ''' pRecords is decrypted, split into SQL text and a table name, sent hex-encoded to the
    ''' PRM_SPNAME procedure through LDExecProcedure with call type 3, and the returned DataTable is
    ''' added under that name. Reconnection and every procedure call use CRDLUSERNAME, CRDLPASSWORD
    ''' and CRDLDATASTRING(0); of the connection arguments only pDataString is read, and only when
    ''' the shared connection must be opened.
    ''' </summary>
    Public Function LDDataSet(ByVal pCrdlusrNm As String, ByVal pCrdlpsd As String, ByVal pDataString As String, ByVal pRecords As ArrayList, ByRef pErrorMessage As String, Optional ByVal pParamList As ArrayList = Nothing) As DataSet
        Dim ldAdapt As New OracleDataAdapter

        Dim poracledataset As New DataSet
        Dim crdlusrNmEncrypt As String = ""
        Dim crdlpsdEncrypt As String = ""


        Try
            If gConnectionOpen.State = ConnectionState.Closed Then
                ' LD_Connect expects encrypted credentials and decrypts them itself, so the plain
                ' constants are encrypted here only to be reversed by DecryptCredential with an
                ' empty field name.
                crdlusrNmEncrypt = CryptingEngine.Encrypt(CRDLUSERNAME)
                crdlpsdEncrypt = CryptingEngine.Encrypt(CRDLPASSWORD)
                ' On failure LD_Connect has already written the reason into pErrorMessage, so
                ' Nothing is returned without adding text.
                If LD_Connect(crdlusrNmEncrypt, crdlpsdEncrypt, pDataString, pErrorMessage, "") = False Then
                    Return Nothing
                End If
            End If

            'Decrypt SQL to make them ready for Execution
            Dim lcDecryptSql As String = "0"
            ' lcDecryptSql is set to "0" just above, so this block runs on every call.
            If lcDecryptSql = "0" Then

                ' Rewrites the caller's ArrayList in place, so after this loop each entry holds
                ' decrypted text instead of the encrypted form; passing the same list to a second
                ' call would decrypt text that is already plain.
                For i As Long = 0 To pRecords.Count - 1
                    Dim pTemps As String = CStr(pRecords.Item(CInt(i)))
                    pTemps = CCMService.Common.CommonCryptoEngine.DecryptSql(pTemps, Cryption.decrypt("DE26CD6D6D95B61F17C68EBD92D78B26", "23DFEBDFF45D6E2B"))
                    ' Only the text before the first occurrence of the decrypted separator
                    ' survives; text that lacks the separator is kept whole.
                    Dim pTemps2() As String = Split(pTemps, Cryption.decrypt("CC14545765C54A720B36EA40676D7FEE", "23DFEBDFF45D6E2B"))
                    Dim pTempsNew As String = pTemps2(0) & ""

                    pRecords.Item(CInt(i)) = pTempsNew
                    pTempsNew = ""
                Next

            End If
            poracledataset = New DataSet

            For i As Long = 0 To pRecords.Count - 1
                Dim ArrRecord() As String
                ' Element 0 is the SQL and element 1 the table name. CompareMethod.Text means a
                ' letter separator would also match in its other case. A record without the
                ' separator has no element 1, and the IndexOutOfRangeException from reading it is
                ' raised only after the query has succeeded, which lands in the Catch below.
                ArrRecord = Split(CStr(pRecords.Item(CInt(i))), CHRSEPARATOR_CHAR0, , CompareMethod.Text)

                Dim dsResult As DataTable

                Dim pParamListSP As New ArrayList
                With pParamListSP
                    ' SetupOracleParameters splits each entry on CHRSEPARATOR_CHAR0 and reads four
                    ' fields, so every string added here, prefix and value together, must yield at
                    ' least four fields or binding throws IndexOutOfRangeException.
                    .Add(PRM_SPTEMPTABLE)
                    ' The SQL travels as hexadecimal text: Encoding.Default turns it into bytes
                    ' and BitConverter.ToString writes each byte as two hex digits joined by
                    ' hyphens, so "SEL" becomes "53-45-4C", after which every CHR_SEP0 is removed.
                    .Add(PRMTYPE_VALUE & BitConverter.ToString(Encoding.Default.GetBytes(ArrRecord(0))).Replace(CHR_SEP0, ""))
                    .Add(PRMTYPE_VALUE & CRDLUSERNAME)
                    .Add(PRMTYPE_NUMERIC & DRLD_SQL_READDATASET)
                End With

                ' Call type 3 returns a DataTable on success, but LDExecProcedure returns a String
                ' when connecting or executing fails; CType of that String to DataTable throws
                ' InvalidCastException, which the Catch below turns into the generic error and a
                ' Nothing result.
                dsResult = CType(LDExecProcedure(PRM_SPNAME, pParamListSP, CRDLUSERNAME, CRDLPASSWORD, CRDLDATASTRING(0), 3, pErrorMessage), DataTable)

                ' String.Contains is an ordinal, case-sensitive test, unlike the = comparisons
                ' that Option Compare Text relaxes. pErrorMessage holds whatever
                ' ProcessExecuteResults3 copied from the fourth parameter, or the caller's value
                ' when no copy happened; a Nothing value makes Contains throw into the Catch.
                If pErrorMessage.Contains(ERR_MSG1) = False Then
                    ' Stops at the first record without success and returns the tables collected
                    ' so far, leaving the procedure's text in pErrorMessage; only a full pass
                    ' reaches the ERR_MSG1 assignment below.
                    Return poracledataset
                Else
                    If dsResult IsNot Nothing Then
                        ' Tables.Add throws DuplicateNameException when two records carry the same
                        ' table name, which also ends in the Catch and discards every table
                        ' gathered.
                        dsResult.TableName = ArrRecord(1)
                        poracledataset.Tables.Add(dsResult)
                    End If
                End If

            Next
            ' An empty pRecords skips both loops and returns an empty DataSet with ERR_MSG1.
            pErrorMessage = ERR_MSG1
            Return poracledataset
        Catch ex As Exception

            ' Returning Nothing here, rather than a DataSet, is what lets callers tell an
            ' exception apart from the early return on a failed record.
            pErrorMessage = ConnectionError & ex.Message & Cryption.decrypt("12AECBA7587803BE4C75CBB43E74EA6959D01C4EEDDBFB48", "23DFEBDFF45D6E2B") & MessError & MethodBase.GetCurrentMethod().Name
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Executes a stored procedure on the shared connection inside a new transaction and returns
    ''' what the call-type routine produces: a status string for types 0, 1 and 2, a DataTable for
    ''' type 3, and ERR_MSG5 for other values. A failed connect or any exception is also returned as
    ''' a String, so callers must check the result's type. Reconnection uses CRDLUSERNAME and
    ''' CRDLPASSWORD with dataString; crdlUser and crdlPass are not read.
    ''' </summary>
    Public Function LDExecProcedure(ByVal spName As String,
                                    ByVal parameters As ArrayList,
                   ByVal crdlUser As String,
                   ByVal crdlPass As String,
                   ByVal dataString As String,
                   ByVal calledFrom As Long,
                   Optional ByRef errMsg As String = Nothing) As Object


        Dim cmd As New OracleCommand()

        Dim transaction As OracleTransaction = Nothing
        Dim paramIndexArray() As Integer = Nothing

        Dim pCrdlusrNmEncrypt As String = ""
        Dim pCrdlpsdEncrypt As String = ""

        Try
            If gConnectionOpen.State = ConnectionState.Closed Then
                pCrdlusrNmEncrypt = CryptingEngine.Encrypt(CRDLUSERNAME)
                pCrdlpsdEncrypt = CryptingEngine.Encrypt(CRDLPASSWORD)
                If LD_Connect(pCrdlusrNmEncrypt, pCrdlpsdEncrypt, dataString, errMsg, "") = False Then
                    ' The connect failure becomes the result, prefixed with ERR_MSG0, and the
                    ' reason also stays in errMsg.
                    Return ERR_MSG0 & errMsg
                End If
            End If

            ' The transaction begins before parameters are bound so that each result routine
            ' receives one to commit or roll back; if BeginTransaction throws, transaction is
            ' still Nothing and the Catch skips the rollback.
            transaction = gConnectionOpen.BeginTransaction()
            ' Fills paramIndexArray with the list positions of output entries, or leaves it
            ' Nothing when there are none; ProcessExecuteResults0 depends on that Nothing.
            SetupOracleParameters(cmd, spName, parameters, paramIndexArray)
            ' Call type 3 runs the procedure through Fill in ProcessExecuteResults3.
            If calledFrom <> 3 Then cmd.ExecuteNonQuery()
            ' The Return expression is evaluated before the Finally disposes cmd, so outputs and
            ' tables are read while the command is still alive. A call type outside 0 to 3 gets
            ' ERR_MSG5 with the transaction neither committed nor rolled back.
            Return ProcessExecuteResults(cmd, transaction, paramIndexArray, calledFrom, errMsg)
        Catch ex As Exception
            errMsg = ex.Message ' append error message
            ' The Nothing check covers failures before BeginTransaction returned, and the
            ' Connection test skips a transaction that no longer has a connection.
            If transaction IsNot Nothing AndAlso transaction.Connection IsNot Nothing Then
                transaction.Rollback()
            End If
            ' ExtractLineNumber can itself throw, for example on a regular-expression timeout; an
            ' exception raised inside this Catch leaves the method once the Finally has run.
            Dim line As Integer = ExtractLineNumber(ex.StackTrace)
            ' The returned text joins the exception message, a decrypted separator, MessError, the
            ' method name, the separator again and the stack-trace line number, which is -1 when
            ' none was found.
            Return String.Format("{0}{1}{2} Function: {3}{4} Line: {5}", ex.Message, Cryption.decrypt("12AECBA7587803BE4C75CBB43E74EA6959D01C4EEDDBFB48", "23DFEBDFF45D6E2B"), MessError, MethodBase.GetCurrentMethod().Name, Cryption.decrypt("12AECBA7587803BE4C75CBB43E74EA6959D01C4EEDDBFB48", "23DFEBDFF45D6E2B"), line)
        Finally
            ' For call types 0 to 3 the transaction has already ended in a result routine or the
            ' Catch, and a type 3 DataTable is already filled, so only the command needs
            ' releasing.
            cmd.Dispose()
        End Try


    End Function

    ''' <summary>
    ''' Returns -1 when nothing matches; a RegexMatchTimeoutException from the one-second limit, or
    ''' an ArgumentOutOfRangeException when fewer than six characters follow the match start,
    ''' propagates to the caller.
    ''' </summary>
    Private Function ExtractLineNumber(pcStackTrace As String) As Integer
        Dim lineNumber As Integer = -1
        ' This pattern is decrypted from its own literal on every call, whereas GetLineNumber
        ' matches against lcStringLine.
        Dim lineNumberStr As String = Cryption.decrypt("CCC97A159A5C4ADC13AE59A488F230CB", "23DFEBDFF45D6E2B")
        ' Cari kecocokan menggunakan timeout untuk menghindari DoS
        Dim match As Match = Regex.Match(pcStackTrace, lineNumberStr, RegexOptions.None, TimeSpan.FromSeconds(1))
        ' A match at position 0 is ignored. The number is read from 6 characters past the
        ' match start, and Val stops at the first character it cannot use.
        If match.Success AndAlso match.Index > 0 Then
            lineNumber = CInt(Val(pcStackTrace.Substring(match.Index + 6)))
        End If
        Return lineNumber
    End Function

    ''' <summary>
    ''' Binds the entries of parameters onto cmd as a stored-procedure call on the shared
    ''' connection. Each entry must split into at least four fields; extra fields are ignored, and a
    ''' value containing CHRSEPARATOR_CHAR0 is cut at it. The positions stored in paramIndexArray
    ''' are list positions, and they equal positions in cmd.Parameters only while every earlier
    ''' entry added exactly one parameter.
    ''' </summary>
    Private Sub SetupOracleParameters(cmd As OracleCommand, spName As String, parameters As ArrayList, ByRef paramIndexArray() As Integer)
        cmd.Connection = gConnectionOpen
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = spName

        For i As Integer = 0 To parameters.Count - 1
            Dim lcParam() As String = Split(parameters(i).ToString, CHRSEPARATOR_CHAR0)
            Dim lcPName As String = lcParam(0)
            Dim lcPType As String = lcParam(1)
            Dim lcPDataType As String = lcParam(2)
            Dim lcParamValue As String = lcParam(3)

            ' Option Compare Text makes this test case-insensitive, and likewise the data-type
            ' tests in AddOutputParameter and AddInputParameter.
            If lcPType = ORC_PARAMETERTYPE0 Then
                AddOutputParameter(cmd, i, lcPDataType, paramIndexArray)
            Else
                AddInputParameter(cmd, lcPName, lcPDataType, lcParamValue)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends index to paramIndexArray before checking the data type, so an output whose type is
    ''' neither ORC_PARAMETERMESSAGE nor ORC_PARAMETERCHARACTER is recorded but adds no parameter.
    ''' Growth example: Nothing becomes a one-slot array holding index; a one-slot array is
    ''' redimensioned to two slots, Preserve keeps slot 0, and index goes into slot 1.
    ''' </summary>
    Private Sub AddOutputParameter(cmd As OracleCommand, index As Integer, dataType As String, ByRef paramIndexArray() As Integer)
        If paramIndexArray Is Nothing Then
            ReDim Preserve paramIndexArray(0)
        Else
            ReDim Preserve paramIndexArray(paramIndexArray.Length)
        End If
        paramIndexArray(paramIndexArray.Length - 1) = index

        If dataType = ORC_PARAMETERMESSAGE Then
            ' This output has no name, so it is bound by its position in cmd.Parameters and the
            ' entry order must follow the procedure's parameter order; it holds at most 5000
            ' characters.
            cmd.Parameters.Add(Nothing, OracleDbType.Char, 5000).Direction = ParameterDirection.Output
        ElseIf dataType = ORC_PARAMETERCHARACTER Then
            Dim OraPRM As OracleParameter = cmd.Parameters.Add(Nothing, OracleDbType.RefCursor, ParameterDirection.Output)
        End If
    End Sub

    ''' <summary>
    ''' Binds one input entry by name. Number and date values are assigned as strings, leaving
    ''' conversion to the provider, whereas the public SetupOracleParameters converts them with
    ''' Convert before binding.
    ''' </summary>
    Private Sub AddInputParameter(cmd As OracleCommand, paramName As String, dataType As String, paramValue As String)
        Select Case dataType
            Case ORC_PARAMETERNUMBER
                cmd.Parameters.Add(paramName, OracleDbType.Decimal).Value = paramValue
            Case ORC_PARAMETERDATE
                cmd.Parameters.Add(paramName, OracleDbType.Date).Value = paramValue
            Case ORC_PARAMETERBLOB
                ' For BLOB entries the value is a file path: the file's bytes become the parameter
                ' value, and a path that does not exist binds DBNull.
                SetupOracleParametersBlob(OracleDbType.Blob, paramName, cmd, Nothing, paramValue)
            Case ORC_PARAMETERRAW
                ' ORC_PARAMETERRAW entries are bound as Clob text, not as binary.
                cmd.Parameters.Add(paramName, OracleDbType.Clob).Value = paramValue
            Case Else
                ' Any other data type, including an unrecognised one, is bound as Char.
                cmd.Parameters.Add(paramName, OracleDbType.Char).Value = paramValue
        End Select
    End Sub

    ''' <summary>
    ''' Chooses the result routine by call type: 0 commits and concatenates output values, 1 commits
    ''' or rolls back on the ERR_MSG1 prefix of the first parameter, 2 does the same on the
    ''' GOOD_ERROR prefix, and 3 fills a DataTable by running the procedure through an adapter.
    ''' </summary>
    Private Function ProcessExecuteResults(cmd As OracleCommand, transaction As OracleTransaction, paramIndexArray() As Integer, ByVal calledFrom As Long, ByRef errMsg As String) As Object
        If calledFrom = 0 Then
            Return ProcessExecuteResults0(cmd, transaction, paramIndexArray)
        ElseIf calledFrom = 1 Then
            Return ProcessExecuteResults1(cmd, transaction, paramIndexArray)
        ElseIf calledFrom = 2 Then
            Return ProcessExecuteResults2(cmd, transaction)
        ElseIf calledFrom = 3 Then
            Return ProcessExecuteResults3(cmd, transaction, errMsg)
        Else
            Return ERR_MSG5
        End If
    End Function
    ''' <summary>
    ''' Commits unconditionally, because call type 0 does not inspect the procedure's status. With
    ''' no output entries it returns ERR_MSG1; otherwise it returns the recorded parameters' values
    ''' joined with no separator, so outputs at positions 2 and 4 holding "A" and "B" give "AB".
    ''' </summary>
    Private Function ProcessExecuteResults0(cmd As OracleCommand, transaction As OracleTransaction, paramIndexArray() As Integer) As Object
        ' Check if there's no need to parse the output
        If paramIndexArray Is Nothing Then
            transaction.Commit()
            Return ERR_MSG1
        End If

        ' Handle case where parameters should be read
        Dim errMsg As New StringBuilder()
        ' ExecuteNonQuery has already filled the output values, so they can still be read after
        ' this commit.
        transaction.Commit()
        For Each index As Integer In paramIndexArray
            errMsg.Append(cmd.Parameters(index).Value.ToString())

        Next
        Return errMsg.ToString()
    End Function
    ''' <summary>
    ''' Decides by the first parameter only, so the procedure's status output must be the first
    ''' entry in the list. StartsWith with OrdinalIgnoreCase commits when the value begins with
    ''' GOOD_ERROR in any letter case and rolls back otherwise; the value is returned either way, so
    ''' callers read success from its prefix.
    ''' </summary>
    Private Function ProcessExecuteResults2(cmd As OracleCommand, transaction As OracleTransaction) As Object
        Dim pValue As String
        pValue = cmd.Parameters(0).Value.ToString
        If pValue.StartsWith(GOOD_ERROR, StringComparison.OrdinalIgnoreCase) Then
            transaction.Commit()
        Else
            transaction.Rollback()
        End If

        Return pValue

    End Function
    ''' <summary>
    ''' Builds the result of call type 3 and commits unconditionally once the table is filled and
    ''' the message copied.
    ''' </summary>
    Private Function ProcessExecuteResults3(cmd As OracleCommand, transaction As OracleTransaction, ByRef errMsg As String) As Object

        Dim dsResult As New DataTable()
        Using oraAdapter As New OracleDataAdapter(cmd)
            ' Fill is the only run of the procedure for call type 3, so the table and errMsg
            ' below come from the same run.
            oraAdapter.Fill(dsResult)
        End Using
        ' Only a command with exactly four parameters reports a message; with any other count
        ' errMsg keeps the value it arrived with.
        If cmd.Parameters.Count = 4 Then
            errMsg = cmd.Parameters(3).Value.ToString
        End If
        transaction.Commit()
        Return dsResult
    End Function

    ''' <summary>
    ''' Same rule as call type 2 but on the ERR_MSG1 prefix: the first parameter's value, compared
    ''' ordinally without regard to case, decides commit or rollback and is returned unchanged.
    ''' </summary>
    Private Function ProcessExecuteResults1(cmd As OracleCommand, transaction As OracleTransaction, ByVal paramIndexArray() As Integer) As Object
        paramIndexArray = Nothing
        Dim retVal As String = cmd.Parameters(0).Value.ToString
        If retVal.StartsWith(ERR_MSG1, StringComparison.OrdinalIgnoreCase) Then
            transaction.Commit()
        Else
            transaction.Rollback()
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Public binder used by LDExecProcedureAsync; the caller sets the command text and type.
    ''' Unlike the private overload it names output parameters, converts number and date values with
    ''' Convert under the current culture, and wraps any failure in an InvalidOperationException
    ''' naming the entry, with the original exception as InnerException. Only ORC_PARAMETERMESSAGE
    ''' outputs are listed in outParams; cursor outputs are not.
    ''' </summary>
    Public Sub SetupOracleParameters(cmd As OracleCommand, parameters As ArrayList, ByRef outParams() As Integer)
        Dim idxOutput As New Generic.List(Of Integer)

        For i As Integer = 0 To parameters.Count - 1
            Dim lcParam() As String = Split(parameters(i).ToString, CHRSEPARATOR_CHAR0)
            Dim lcPName As String = lcParam(0)
            Dim lcPType As String = lcParam(1)
            Dim lcPDataType As String = lcParam(2)
            Dim lcParamValue As String = lcParam(3)

            Try
                If lcPType = ORC_PARAMETERTYPE0 Then
                    Select Case lcPDataType
                        Case ORC_PARAMETERMESSAGE
                            idxOutput.Add(i)
                            cmd.Parameters.Add(lcPName, OracleDbType.Char, 5000).Direction = ParameterDirection.Output

                        Case ORC_PARAMETERCHARACTER
                            Dim OraPRM As OracleParameter = cmd.Parameters.Add(lcPName, OracleDbType.RefCursor, ParameterDirection.Output)
                    End Select
                Else
                    Select Case lcPDataType
                        Case ORC_PARAMETERNUMBER
                            ' Conversion follows the current culture: "1.5" is 1.5 where the
                            ' period is the decimal mark, but where the comma is, the period
                            ' counts as a group separator and "1.5" becomes 15.
                            cmd.Parameters.Add(lcPName, OracleDbType.Decimal).Value = Convert.ToDecimal(lcParamValue)
                        Case ORC_PARAMETERDATE
                            ' Convert.ToDateTime also parses by the current culture, so day and
                            ' month order in the string must match the culture the process runs
                            ' under.
                            cmd.Parameters.Add(lcPName, OracleDbType.Date).Value = Convert.ToDateTime(lcParamValue)
                        Case ORC_PARAMETERBLOB
                            ' As in the private overload, a BLOB value is a file path read by
                            ' SetupOracleParametersBlob.
                            SetupOracleParametersBlob(OracleDbType.Blob, lcPName, cmd, Nothing, lcParamValue)
                        Case ORC_PARAMETERRAW
                            cmd.Parameters.Add(lcPName, OracleDbType.Clob).Value = lcParamValue
                        Case Else
                            cmd.Parameters.Add(lcPName, OracleDbType.Char).Value = lcParamValue

                    End Select
                End If
            Catch ex As Exception
                Throw New InvalidOperationException(String.Format("Error processing parameter {0}", lcPName), ex)
            End Try
        Next
        ' outParams is always an array, empty when there are no message outputs and never Nothing,
        ' so ProcessExecuteResults0 takes its loop path and, with no indexes, commits and returns
        ' an empty string instead of ERR_MSG1.
        outParams = idxOutput.ToArray() ' Convert the list to an array
    End Sub

    ''' <summary>
    ''' Same dispatch as ProcessExecuteResults written as a Select Case; values outside 0 to 3 reach
    ''' the final Return ERR_MSG5 with the transaction neither committed nor rolled back.
    ''' </summary>
    Private Function ProcessExecuteResultsAsync(ByVal cmd As OracleCommand, ByVal transaction As OracleTransaction, ByVal paramIndexArray() As Integer, ByVal calledFrom As Long, Optional ByRef errMsg As String = Nothing) As Object
        Select Case calledFrom
            Case 0
                Return ProcessExecuteResults0(cmd, transaction, paramIndexArray)
            Case 1
                Return ProcessExecuteResults1(cmd, transaction, paramIndexArray)
            Case 2
                Return ProcessExecuteResults2(cmd, transaction)
            Case 3
                Return ProcessExecuteResults3(cmd, transaction, errMsg)
        End Select
        Return ERR_MSG5
    End Function

    ''' <summary>
    ''' Same extraction as ExtractLineNumber but against the pattern in lcStringLine: digits are
    ''' read from six characters past a match that does not start the string, and -1 is returned
    ''' otherwise.
    ''' </summary>
    Private Function GetLineNumber(pcStackTrace As String) As Integer
        Dim match As Match = Regex.Match(pcStackTrace, lcStringLine, RegexOptions.None, TimeSpan.FromSeconds(1))
        If match.Success AndAlso match.Index > 0 Then
            Return CInt(Val(pcStackTrace.Substring(match.Index + 6)))
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Runs a stored procedure on a connection supplied by the caller, opening it with pCrdlusrNm,
    ''' pCrdlpsd and pDataString when it is Closed. Parameters are bound through the public
    ''' SetupOracleParameters and results go through ProcessExecuteResultsAsync, so results follow
    ''' LDExecProcedure's: a String for statuses and failures, a DataTable for call type 3. The
    ''' caller keeps ownership of poracleconnection, which this method never closes.
    ''' </summary>
    Public Function LDExecProcedureAsync(ByVal pSPName As String, pParameter As ArrayList,
                                         ByVal pCrdlusrNm As String, ByVal pCrdlpsd As String, ByVal pDataString As String,
                                         ByVal pCalledFrom As Long, ByVal poracleconnection As OracleConnection,
                                         Optional ByRef pErrMsg As String = Nothing) As Object

        Dim cmd As New OracleCommand()
        Dim transaction As OracleTransaction
        Dim paramIndexArray() As Integer = Nothing
        Dim pdataoutput As Boolean
        Dim pConnectMessage As String = ""

        Dim pCrdlusrNmEncrypt As String = ""
        Dim pCrdlpsdEncrypt As String = ""

        If poracleconnection.State = ConnectionState.Closed Then
            pCrdlusrNmEncrypt = CryptingEngine.Encrypt(pCrdlusrNm)
            pCrdlpsdEncrypt = CryptingEngine.Encrypt(pCrdlpsd)
            pdataoutput = OpenGivenConnection(poracleconnection, pCrdlusrNmEncrypt, pCrdlpsdEncrypt, pDataString, pConnectMessage)
            If pdataoutput = False Then
                ' On a failed open the reason is only in the returned text after ERR_MSG0; pErrMsg
                ' is not written.
                Return ERR_MSG0 & pConnectMessage
            End If
        End If

        ' Memulai transaksi untuk mengelola unit kerja transaksional
        transaction = poracleconnection.BeginTransaction()
        ' The BeginTransaction call just above sits outside this Try, so an exception from it
        ' propagates to the caller instead of becoming a returned string.
        Try
            cmd.Connection = poracleconnection
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = pSPName

            SetupOracleParameters(cmd, pParameter, paramIndexArray)
            Dim pretValue As Integer
            ' As in LDExecProcedure, call type 3 skips this execution because
            ' ProcessExecuteResults3 runs the procedure through Fill.
            If pCalledFrom <> 3 Then pretValue = cmd.ExecuteNonQuery()

            ' Menangani hasil dari prosedur tersimpan dan operasi transaksional
            Return ProcessExecuteResultsAsync(cmd, transaction, paramIndexArray, pCalledFrom, pErrMsg)
        Catch ex As Exception
            pErrMsg = ex.Message
            ' Rollback transaksi jika terjadi kesalahan
            transaction.Rollback()

            ' Unlike LDExecProcedure's text, this one is only the exception message and the line
            ' from GetLineNumber, shaped like "message text, Line: 42".
            Return String.Format("{0}, Line: {1}", ex.Message, GetLineNumber(ex.StackTrace))
        Finally
            cmd?.Dispose()
        End Try


    End Function

    ''' <summary>
    ''' Runs a procedure on the shared connection, reads a status from its first parameter and,
    ''' depending on call type and status, fills a DataSet from the queries in pTempTables before or
    ''' after committing. Each pTempTables entry splits on CHRSEPARATOR_CHAR0 into a query and a
    ''' table name. Most failures return Nothing after rollback, but call type 1 returns the DataSet
    ''' either way; pErrorMessage carries the status, ERR_MSG1, ERR_MSG5 or the exception message.
    ''' </summary>
    Public Function LDExecProcedureTemp(ByVal pSPName As String, pParameter As ArrayList,
                           ByVal pCrdlusrNm As String, ByVal pCrdlpsd As String, ByVal pDataString As String,
                           ByVal pCalledFrom As Long, ByVal pTempTables As ArrayList, ByRef pErrorMessage As String) As DataSet

        Dim pcmd As New OracleCommand
        Dim pTrans As OracleTransaction
        Dim pDataSet As New DataSet
        Dim pdataoutput As Boolean
        Dim pCrdlusrNmEncrypt As String = ""
        Dim pCrdlpsdEncrypt As String = ""

        ' Here the caller's pCrdlusrNm and pCrdlpsd are the credentials used for reconnecting.
        If gConnectionOpen.State = ConnectionState.Closed Then
            pCrdlusrNmEncrypt = CryptingEngine.Encrypt(pCrdlusrNm)
            pCrdlpsdEncrypt = CryptingEngine.Encrypt(pCrdlpsd)
            pdataoutput = LD_Connect(pCrdlusrNmEncrypt, pCrdlpsdEncrypt, pDataString, pErrorMessage, "")
            If pdataoutput = False Then
                Return Nothing
            End If
        End If
        ' Started outside the Try, so a BeginTransaction failure propagates to the caller.
        pTrans = gConnectionOpen.BeginTransaction()
        Try

            With pcmd
                .Connection = gConnectionOpen
                ' The command is enlisted explicitly in pTrans.
                .Transaction = pTrans
                .CommandText = pSPName
                .CommandType = CommandType.StoredProcedure

                ' AddParams binds by name and has no BLOB or RAW branch, so those data types are
                ' bound as Char here.
                AddParams(pcmd, pParameter)

                Dim ret As Integer

                ret = .ExecuteNonQuery()

            End With

            Dim pValue As String
            ' A procedure with no parameters yields an empty status, which makes both fields
            ' derived below empty.
            If pcmd.Parameters.Count > 0 Then
                pValue = pcmd.Parameters(0).Value.ToString
            Else
                pValue = ""
            End If

            ' Status layout: two characters of code followed by a five-character SQL id. For
            ' "AB12345xyz", pSubError is "AB" and pSQLID is "12345"; a status shorter than seven
            ' characters leaves pSQLID empty, and one shorter than two leaves both empty.
            Dim pSubError As String = If(pValue.Length >= 2, pValue.Substring(0, 2), "")


            Dim pSQLID As String = If(pValue.Length >= 7, pValue.Substring(2, 5), "")
            Select Case pCalledFrom

                ' Call type 0 ignores the status: temp tables are read and the transaction
                ' committed.
                Case 0
                    pErrorMessage = ERR_MSG1
                    Return ProcessExecuteResultsT0(pDataSet, pTempTables, pTrans)

                Case 1
                    Return ProcessExecuteResultsT1(pcmd, pTrans, pDataSet, pTempTables, pSubError, pSQLID, pErrorMessage)


                Case 2
                    ' ToUpper changes nothing here because Option Compare Text already makes =
                    ' ignore case; the status chooses between reading temp tables with a commit
                    ' and a rollback returning Nothing, and pErrorMessage receives the full status
                    ' either way.
                    If pSubError.ToUpper = GOOD_ERROR Then
                        pErrorMessage = pValue
                        Return ProcessExecuteResultsT0(pDataSet, pTempTables, pTrans)
                    Else
                        pErrorMessage = pValue
                        Return ProcessExecuteResultsTElse(pTrans)
                    End If
                Case 3
                    ' Call type 3 succeeds only when the two-character code equals ERR_MSG1: an
                    ' adapter over pcmd fills the DataSet, the temp table named in the
                    ' ccurrtemptable output is dropped, and only then is the transaction
                    ' committed.
                    If pSubError = ERR_MSG1 Then
                        pErrorMessage = pValue

                        Dim pDataAdapter = New OracleDataAdapter(pcmd)
                        Using pDataAdapter
                            Dim rese = pDataAdapter.Fill(pDataSet)
                        End Using
                        CheckTempTable(pcmd)
                        pTrans.Commit()
                        Return pDataSet


                    Else
                        ' The procedure's own text goes to the log, and the caller sees only
                        ' ERR_MSG5 with a Nothing result after rollback.
                        pErrorMessage = ERR_MSG5
                        Logger.WriteLog(LogCategory.Error, CType(pValue, String))
                        Return ProcessExecuteResultsTElse(pTrans)
                    End If
                Case Else
                    ' Unknown call types pass the raw status back and roll back.
                    pErrorMessage = CType(pValue, String)
                    Return ProcessExecuteResultsTElse(pTrans)

            End Select

        Catch ex As Exception
            pErrorMessage = ex.Message()
            ' Rollback needs an open connection, so it is attempted only while the shared
            ' connection is still open.
            If gConnectionOpen.State = ConnectionState.Open Then
                pTrans.Rollback()
            End If
            Return Nothing
        Finally
            pcmd?.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Reads the temp tables on the shared connection before committing, so the queries run in the
    ''' same session and see rows the procedure wrote in this uncommitted transaction.
    ''' </summary>
    Private Function ProcessExecuteResultsT0(pDataSet As DataSet, pTempTables As ArrayList, pTrans As OracleTransaction) As DataSet
        GetTempTableData(pDataSet, pTempTables)

        pTrans.Commit()

        Return pDataSet
    End Function
    ''' <summary>
    ''' Ends a failed run by rolling back and returning Nothing; pErrorMessage has already been set
    ''' by the caller.
    ''' </summary>
    Private Function ProcessExecuteResultsTElse(pTrans As OracleTransaction) As DataSet

        pTrans.Rollback()
        Return Nothing
    End Function
    ''' <summary>
    ''' When the command has a parameter named ccurrtemptable with a non-blank value, drops that
    ''' table from WSSCHEMA through ExecuteDropTable, using a user/password string built from WSUSER
    ''' with trailing slashes removed and the trimmed WSPASSWORD. The Boolean result is not acted
    ''' on, so a failed drop does not stop the commit that follows.
    ''' </summary>
    Private Sub CheckTempTable(pcmd As OracleCommand)

        If pcmd.Parameters.Contains("ccurrtemptable") Then
            Dim pCurrent As String = Convert.ToString(pcmd.Parameters("ccurrtemptable").Value).Trim

            If String.IsNullOrEmpty(pCurrent) = False Then
                Dim pCheckName As String = String.Format("{0}/{1}", WSUSER.TrimEnd("/"c), WSPASSWORD.Trim)
                Dim pDropSql As String = String.Format("DROP TABLE {0}.{1}", WSSCHEMA, pCurrent)
                Dim pDropResult As Boolean = ExecuteDropTable(pCheckName, pDropSql)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Decides the outcome of call type 1: the code is good when it equals ERR_MSG1, GOOD_ERROR1,
    ''' GOOD_ERROR2 or GOOD_ERROR3, and a warning code commits only when the SQL id differs from
    ''' ValueCrDbVar. The first parameter's full value goes to pErrorMessage, and the DataSet is
    ''' returned in both cases, so callers must judge success from pErrorMessage rather than from
    ''' Nothing.
    ''' </summary>
    Private Function ProcessExecuteResultsT1(pcmd As OracleCommand, pTrans As OracleTransaction, pDataSet As DataSet, pTempTables As ArrayList,
                                             pSubError As String, pSQLID As String, ByRef pErrorMessage As String) As DataSet
        Dim pResult As New StringBuilder()

        ' These = comparisons ignore case under Option Compare Text, unlike the array Contains
        ' used by ProcessExecuteResultsTA1.
        Dim pGoodError As Boolean = pSubError = ERR_MSG1 OrElse pSubError = GOOD_ERROR1 OrElse pSubError = GOOD_ERROR2 OrElse pSubError = GOOD_ERROR3
        ' Example: a status carrying the warning code and SQL id "12345" commits unless
        ' ValueCrDbVar is also "12345"; a status shorter than seven characters compares an empty
        ' id.
        Dim pWarning As Boolean = pSubError = WARN_ERROR AndAlso pSQLID <> ValueCrDbVar
        Dim pCommit As Boolean = pGoodError OrElse pWarning

        If pCommit Then
            pTrans.Commit()
        Else
            pTrans.Rollback()
        End If

        For x As Integer = 0 To pcmd.Parameters.Count - 1
            Dim pValue As String = pcmd.Parameters(x).Value.ToString
            If pCommit Then
                pResult.Append(pValue)
            Else
                pResult.Append(pValue.Trim & CHRSEPARATOR_CHAR0)
            End If
        Next

        If Not pCommit AndAlso pResult.Length > 0 Then
            pResult.Length = pResult.Length - 1
        End If

        pErrorMessage = pcmd.Parameters(0).Value.ToString

        ' Temp tables are read only after a commit and only when pTempTables has entries; unlike
        ' ProcessExecuteResultsT0 the reading happens after the commit rather than before it.
        If pCommit AndAlso pTempTables.Count > 0 Then
            GetTempTableData(pDataSet, pTempTables)
        End If

        Return pDataSet
    End Function

    ''' <summary>
    ''' Binds each entry by name onto pcmd. Output entries become Char(5000) for
    ''' ORC_PARAMETERMESSAGE, RefCursor for ORC_PARAMETERCHARACTER and nothing for other types;
    ''' inputs are bound as Decimal, Date or Char with their string values, with BLOB and RAW
    ''' falling into Char.
    ''' </summary>
    Private Sub AddParams(pcmd As OracleCommand, pParameter As ArrayList)
        For Each lcSubArray As Object In pParameter
            Dim lcParam() As String = Split(lcSubArray.ToString, CHRSEPARATOR_CHAR0)
            Dim lcPName As String = lcParam(0)
            Dim lcPType As String = lcParam(1)
            Dim lcPDataType As String = lcParam(2)
            Dim lcParamValue As String = lcParam(3)

            If lcPType = ORC_PARAMETERTYPE0 Then
                Select Case lcPDataType
                    Case ORC_PARAMETERMESSAGE
                        pcmd.Parameters.Add(lcPName, OracleDbType.Char, 5000).Direction = ParameterDirection.Output
                    Case ORC_PARAMETERCHARACTER
                        pcmd.Parameters.Add(lcPName, OracleDbType.RefCursor, ParameterDirection.Output)
                End Select
            Else
                Select Case lcPDataType
                    Case ORC_PARAMETERNUMBER
                        pcmd.Parameters.Add(lcPName, OracleDbType.Decimal).Value = lcParamValue
                    Case ORC_PARAMETERDATE
                        pcmd.Parameters.Add(lcPName, OracleDbType.Date).Value = lcParamValue
                    Case Else
                        pcmd.Parameters.Add(lcPName, OracleDbType.Char).Value = lcParamValue
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each entry is split into a query and a table name; the query runs on gConnectionOpen and its
    ''' rows go into the DataSet table of that name, which Fill creates when missing and appends to
    ''' when two entries share a name. An entry without a separator throws IndexOutOfRangeException.
    ''' </summary>
    Private Sub GetTempTableData(pDataSet As DataSet, pTempTables As ArrayList)
        For Each lcTable As Object In pTempTables
            Dim pTemp() As String
            pTemp = Split(CStr(lcTable), CHRSEPARATOR_CHAR0)

            Dim pAdapter As New OracleDataAdapter(pTemp(0), gConnectionOpen)
            Try
                pAdapter.Fill(pDataSet, pTemp(1))
            Finally
                pAdapter?.Dispose()
            End Try
        Next

    End Sub
    ''' <summary>
    ''' Caller-connection counterpart of LDExecProcedureTemp: opens poracleconnection when Closed,
    ''' runs the procedure in a new transaction with parameters from AddParameters, and hands the
    ''' command to the seven-argument ProcessExecuteResults. Here BeginTransaction is inside the
    ''' Try, and call type 3 reads the temp tables with their queries rather than filling from the
    ''' command.
    ''' </summary>
    Public Function LDExecProcedureTempAsync(ByVal pSPName As String, pParameter As ArrayList,
                                     ByVal pCrdlusrNm As String, ByVal pCrdlpsd As String, ByVal pDataString As String,
                                     ByVal pCalledFrom As Long, ByVal pTempTables As ArrayList, ByRef pErrorMessage As String,
                                     ByVal poracleconnection As OracleConnection) As DataSet
        Dim pcmd As New OracleCommand()
        Dim pTrans As OracleTransaction = Nothing
        Dim pDataSet As New DataSet
        Dim pdataoutput As Boolean

        Dim pCrdlusrNmEncrypt As String = ""
        Dim pCrdlpsdEncrypt As String = ""

        Try
            If poracleconnection.State = ConnectionState.Closed Then
                pCrdlusrNmEncrypt = CryptingEngine.Encrypt(pCrdlusrNm)
                pCrdlpsdEncrypt = CryptingEngine.Encrypt(pCrdlpsd)
                ' On a failed open OpenGivenConnection has written the reason into pErrorMessage,
                ' and Nothing is returned.
                pdataoutput = OpenGivenConnection(poracleconnection, pCrdlusrNmEncrypt, pCrdlpsdEncrypt, pDataString, pErrorMessage)
                If pdataoutput = False Then
                    Return Nothing
                End If
            End If

            pTrans = poracleconnection.BeginTransaction()

            With pcmd
                .Connection = poracleconnection
                .Transaction = pTrans
                .CommandText = pSPName
                .CommandType = CommandType.StoredProcedure

                AddParameters(.Parameters, pParameter)

                .ExecuteNonQuery()

            End With

            Return ProcessExecuteResults(pcmd, pTrans, pCalledFrom, pTempTables, pDataSet, pErrorMessage, poracleconnection)

        Catch ex As Exception
            pErrorMessage = ex.Message
            ' pTrans is Nothing when the failure came before BeginTransaction, and the Connection
            ' test skips a transaction that no longer has a connection.
            If pTrans IsNot Nothing AndAlso pTrans.Connection IsNot Nothing Then
                pTrans.Rollback()
            End If
            Return Nothing
        Finally
            pcmd?.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Every output entry becomes Char(5000) whatever its data type, so this binder never produces
    ''' a RefCursor; inputs are bound as Decimal, Date or Char with the raw string, and BLOB and RAW
    ''' entries fall into Char.
    ''' </summary>
    Private Sub AddParameters(parameters As OracleParameterCollection, pParameter As ArrayList)
        For Each lcSubArray As Object In pParameter
            Dim lcParam As String() = Split(lcSubArray.ToString, CHRSEPARATOR_CHAR0)

            If lcParam(1) = ORC_PARAMETERTYPE0 Then
                parameters.Add(lcParam(0), OracleDbType.Char, 5000).Direction = ParameterDirection.Output
            Else
                Dim ArrDataType As String = lcParam(2).ToString

                If ArrDataType = ORC_PARAMETERNUMBER Then
                    parameters.Add(lcParam(0), OracleDbType.Decimal).Value = lcParam(3)
                ElseIf ArrDataType = ORC_PARAMETERDATE Then
                    parameters.Add(lcParam(0), OracleDbType.Date).Value = lcParam(3)
                Else
                    parameters.Add(lcParam(0), OracleDbType.Char).Value = lcParam(3)

                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Overload used by LDExecProcedureTempAsync. Call type 0 reads temp tables and commits without
    ''' looking at the status, 2 commits only on the GOOD_ERROR code, 1 and 3 delegate, and any
    ''' other type sets ERR_MSG5 and returns Nothing without ending the transaction.
    ''' </summary>
    Private Function ProcessExecuteResults(pcmd As OracleCommand, pTrans As OracleTransaction, pCalledFrom As Long, pTempTables As ArrayList, pDataSet As DataSet,
                           ByRef pErrorMessage As String, pConn As OracleConnection) As DataSet
        Dim pValue As String
        If pcmd.Parameters.Count > 0 Then
            pValue = pcmd.Parameters(0).Value.ToString
        Else
            pValue = ""
        End If
        Dim pSubError As String = If(pValue.Length >= 2, pValue.Substring(0, 2), "")
        Select Case pCalledFrom
            Case 0
                pErrorMessage = ERR_MSG1
                Return ProcessExecuteResultsTA0(pDataSet, pTempTables, pTrans, pConn)
            Case 1
                Return ProcessExecuteResultsTA1(pcmd, pDataSet, pTempTables, pTrans, pErrorMessage, pConn)
            Case 2
                If pSubError.ToUpper = GOOD_ERROR Then
                    pErrorMessage = pValue
                    Return ProcessExecuteResultsTA0(pDataSet, pTempTables, pTrans, pConn)
                End If
                pErrorMessage = pValue
                Return ProcessExecuteResultsTAElse(pTrans, pValue)
            Case 3
                Return ProcessExecuteResultsTA3(pcmd, pDataSet, pTrans, pTempTables, pErrorMessage, pConn)
            Case Else
                pErrorMessage = ERR_MSG5
                Return Nothing
        End Select
    End Function

    Private Function ProcessExecuteResultsTA1(pcmd As OracleCommand, pDataSet As DataSet, pTempTables As ArrayList, pTrans As OracleTransaction,
                                              ByRef pErrorMessage As String, pConn As OracleConnection) As DataSet
        Dim pValue As String = pcmd.Parameters(0).Value.ToString
        ' Substring throws ArgumentOutOfRangeException when the status is shorter than two
        ' characters; the exception reaches the Catch in LDExecProcedureTempAsync, which rolls
        ' back.
        Dim pSubError As String = pValue.Substring(0, 2)
        pErrorMessage = pValue
        ' Array Contains uses the default string equality, which is ordinal and case-sensitive, so
        ' a code in another letter case fails here although the same code passes the = tests in
        ' ProcessExecuteResultsT1.
        If {ERR_MSG1, GOOD_ERROR1, GOOD_ERROR2, GOOD_ERROR3}.Contains(pSubError) Then
            pErrorMessage = pValue
            Return ProcessExecuteResultsTA0(pDataSet, pTempTables, pTrans, pConn)
        ElseIf pSubError = WARN_ERROR Then
            ' Reads the five-character SQL id; a status shorter than seven characters throws here
            ' and ends in the caller's Catch.
            If pValue.Substring(2, 5) <> ValueCrDbVar Then
                pErrorMessage = pValue
                Return ProcessExecuteResultsTA0(pDataSet, pTempTables, pTrans, pConn)
            Else
                ' A warning whose SQL id equals ValueCrDbVar is treated as a failure.
                Return ProcessExecuteResultsTAElse(pTrans, pValue)
            End If
        Else
            Return ProcessExecuteResultsTAElse(pTrans, pValue)
        End If
    End Function

    ''' <summary>
    ''' Commits only when the code equals ERR_MSG1: the temp tables are read on pConn, the
    ''' ccurrtemptable table is dropped, then the commit runs. Any other code logs the full status,
    ''' sets ERR_MSG5 and rolls back. A status shorter than two characters throws in Substring.
    ''' </summary>
    Private Function ProcessExecuteResultsTA3(pcmd As OracleCommand, pDataSet As DataSet, pTrans As OracleTransaction, pTempTables As ArrayList,
                                              ByRef pErrorMessage As String, pConn As OracleConnection) As DataSet
        Dim pValue As String = pcmd.Parameters(0).Value.ToString
        Dim pSubError As String = pValue.Substring(0, 2)
        If pSubError = ERR_MSG1 Then
            pErrorMessage = pValue
            GetTempTableDataAsync(pDataSet, pTempTables, pConn)
            CheckTempTable(pcmd)
            pTrans.Commit()
            Return pDataSet
        Else
            pErrorMessage = ERR_MSG5
            Logger.WriteLog(LogCategory.Error, pValue)
            Return ProcessExecuteResultsTAElse(pTrans, pValue)
        End If
    End Function

    ''' <summary>
    ''' Reads the temp tables on pConn inside the open transaction and then commits; a failing
    ''' temp-table query throws before the commit, leaving rollback to the caller's Catch.
    ''' </summary>
    Private Function ProcessExecuteResultsTA0(pDataSet As DataSet, pTempTables As ArrayList, pTrans As OracleTransaction, pConn As OracleConnection) As DataSet
        GetTempTableDataAsync(pDataSet, pTempTables, pConn)
        pTrans.Commit()
        Return pDataSet
    End Function

    ''' <summary>
    ''' Rolls back and returns Nothing, the failure result shared by the TA routines.
    ''' </summary>
    Private Function ProcessExecuteResultsTAElse(pTrans As OracleTransaction, pValue As String) As DataSet
        pTrans.Rollback()
        pValue = ""
        Return Nothing
    End Function

    ''' <summary>
    ''' Same as GetTempTableData but against the given connection.
    ''' </summary>
    Private Sub GetTempTableDataAsync(pDataSet As DataSet, pTempTables As ArrayList, pConn As OracleConnection)
        Dim pTemp() As String
        For Each lcTable As Object In pTempTables
            pTemp = Split(lcTable.ToString, CHRSEPARATOR_CHAR0)

            Dim pAdapter As New OracleDataAdapter(pTemp(0), pConn)
            Try
                pAdapter.Fill(pDataSet, pTemp(1))
            Finally
                pAdapter?.Dispose()
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Returns a DataTable for one query on the shared connection. With gcksinsql "0" the query is
    ''' first decrypted and cut at the decrypted separator. When USELDEXECPROCEDURE is "LD" the text
    ''' goes hex-encoded through PRM_SPNAME with call type 3; otherwise an adapter runs it directly.
    ''' A failure reported by the procedure path returns the empty table created at the start rather
    ''' than Nothing, so pErrorMessage is what reports the outcome.
    ''' </summary>
    Public Function LD_DataTable(ByVal psql As String, ByVal pCrdlusrNm As String,
                                ByVal pCrdlpsd As String, ByVal pDataString As String, ByRef pErrorMessage As String,
                                Optional ByVal pParamList As ArrayList = Nothing, Optional ByVal gcksinsql As String = "0") As DataTable

        Dim poracleDataAdapter As New OracleDataAdapter
        Dim poracledatatable As New DataTable
        Dim pcrdlusrNmEncrypt As String = ""
        Dim pcrdlpsdEncrypt As String = ""
        Try
            If gConnectionOpen.State = ConnectionState.Closed Then
                pcrdlusrNmEncrypt = CryptingEngine.Encrypt(pCrdlusrNm)
                pcrdlpsdEncrypt = CryptingEngine.Encrypt(pCrdlpsd)
                If LD_Connect(pcrdlusrNmEncrypt, pcrdlpsdEncrypt, pDataString, pErrorMessage, "") = False Then
                    Return Nothing
                End If
            End If

            If gcksinsql = "0" Then
                ' The decryption key here comes from a different literal than the one LDDataSet
                ' uses for its records.
                psql = CCMService.Common.CommonCryptoEngine.DecryptSql(psql, Cryption.decrypt("CEE34C638C24DA5ECB5C783AF96514D4", "23DFEBDFF45D6E2B"))
                Dim psqlTemp() As String = Split(psql, Cryption.decrypt("CC14545765C54A720B36EA40676D7FEE", "23DFEBDFF45D6E2B"))
                psql = psqlTemp(0) & ""
            End If

            ' The = test ignores case under Option Compare Text, so "ld" also selects the
            ' procedure path.
            If USELDEXECPROCEDURE = "LD" Then

                Dim pParamListQuery As New ArrayList
                Dim pDataTableResponse As Object
                With pParamListQuery
                    .Add(PRM_SPTEMPTABLE)
                    .Add(PRMTYPE_VALUE & BitConverter.ToString(Encoding.Default.GetBytes(psql)).Replace(CHR_SEP0, ""))
                    .Add(PRMTYPE_VALUE & CRDLUSERNAME)
                    .Add(PRMTYPE_NUMERIC & DRLD_SQL_READDATASET)
                End With

                pDataTableResponse = LDExecProcedure(PRM_SPNAME, pParamListQuery, CRDLUSERNAME, CRDLPASSWORD, CRDLDATASTRING(0), 3, pErrorMessage)

                ' A String response carries LDExecProcedure's failure text, which replaces
                ' pErrorMessage; a DataTable response is copied so the result is a separate
                ' instance.
                If TypeOf pDataTableResponse Is String Then
                    pErrorMessage = CStr(pDataTableResponse)
                ElseIf TypeOf pDataTableResponse Is DataTable Then
                    poracledatatable = TryCast(pDataTableResponse, DataTable).Copy
                End If

                ' Substring(0, 2) throws when pErrorMessage is Nothing or shorter than two
                ' characters, sending the call to the Catch. On success the message becomes
                ' ERR_MSG1 plus the row count, so 12 rows give ERR_MSG1 & "12".
                If pErrorMessage.Substring(0, 2) = ERR_MSG1 Then
                    pErrorMessage = ERR_MSG1 & poracledatatable.Rows.Count.ToString
                End If
                Return poracledatatable

            End If

            ' Direct path: the adapter runs the query on gConnectionOpen, which is open by now,
            ' and the row count for the message is read from the table.
            poracleDataAdapter = New OracleDataAdapter(psql, gConnectionOpen)
            poracledatatable = New DataTable

            Dim pnData As Integer = poracleDataAdapter.Fill(poracledatatable)
            pErrorMessage = ERR_MSG1 & poracledatatable.Rows.Count.ToString
            Return poracledatatable

        Catch ex As Exception
            pErrorMessage = ConnectionError & ex.Message & Cryption.decrypt("12AECBA7587803BE4C75CBB43E74EA6959D01C4EEDDBFB48", "23DFEBDFF45D6E2B") & MessError & MethodBase.GetCurrentMethod().Name
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Caller-connection counterpart of LD_DataTable. There is no decryption step here, so psql
    ''' must already be plain SQL; the procedure path goes through LDExecProcedureAsync, and a
    ''' failed open returns Nothing with the reason in pErrorMessage.
    ''' </summary>
    Public Function LDDataTableAsync(ByVal psql As String, ByVal pCrdlusrNm As String,
                                ByVal pCrdlpsd As String, ByVal pDataString As String, ByRef pErrorMessage As String, ByVal poracleconnection As OracleConnection,
                                Optional ByVal pParamList As ArrayList = Nothing) As DataTable
        Dim poracleDataAdapter As New OracleDataAdapter
        Dim poracledatatable As New DataTable
        Dim pcrdlusrNmEncrypt As String = ""
        Dim pcrdlpsdEncrypt As String = ""
        Try
            If poracleconnection.State = ConnectionState.Closed Then
                pcrdlusrNmEncrypt = CryptingEngine.Encrypt(pCrdlusrNm)
                pcrdlpsdEncrypt = CryptingEngine.Encrypt(pCrdlpsd)
                If OpenGivenConnection(poracleconnection, pcrdlusrNmEncrypt, pcrdlpsdEncrypt, pDataString, pErrorMessage) = False Then
                    Return Nothing
                End If
            End If


            If USELDEXECPROCEDURE = "LD" Then

                Dim pParamListQuery As New ArrayList
                Dim pDataTableResponse As Object
                With pParamListQuery
                    .Add(PRM_SPTEMPTABLE)
                    .Add(PRMTYPE_VALUE & BitConverter.ToString(Encoding.Default.GetBytes(psql)).Replace(CHR_SEP0, ""))
                    .Add(PRMTYPE_VALUE & CRDLUSERNAME)
                    .Add(PRMTYPE_NUMERIC & DRLD_SQL_READDATASET)
                End With

                pDataTableResponse = LDExecProcedureAsync(PRM_SPNAME, pParamListQuery, CRDLUSERNAME, CRDLPASSWORD, CRDLDATASTRING(0), 3, poracleconnection, pErrorMessage)

                If TypeOf pDataTableResponse Is String Then
                    ' The returned String, including a connect failure starting with ERR_MSG0,
                    ' becomes pErrorMessage.
                    pErrorMessage = pDataTableResponse
                ElseIf TypeOf pDataTableResponse Is DataTable Then
                    poracledatatable = TryCast(pDataTableResponse, DataTable).Copy
                End If

                ' Same two-character test as in LD_DataTable: it throws for a message shorter than
                ' two characters, and on success appends the row count to ERR_MSG1.
                If pErrorMessage.Substring(0, 2) = ERR_MSG1 Then
                    pErrorMessage = ERR_MSG1 & poracledatatable.Rows.Count.ToString
                End If
                Return poracledatatable

            End If

            ' Direct path on the caller's connection.
            poracleDataAdapter = New OracleDataAdapter(psql, poracleconnection)
            poracledatatable = New DataTable

            poracleDataAdapter.Fill(poracledatatable)
            pErrorMessage = ERR_MSG1 & poracledatatable.Rows.Count.ToString
            Return poracledatatable

        Catch ex As Exception
            pErrorMessage = ConnectionError & ex.Message & Cryption.decrypt("12AECBA7587803BE4C75CBB43E74EA6959D01C4EEDDBFB48", "23DFEBDFF45D6E2B") & MessError & MethodBase.GetCurrentMethod().Name
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Runs a query through its own connection: the adapter receives a connection string built by
    ''' the same concatenation as BuildConnectionString but from the undecrypted pCrdlusrNm and
    ''' pCrdlpsd, so Fill opens and closes a separate connection. The shared connection is still
    ''' opened first when Closed, although the query does not use it.
    ''' </summary>
    Public Function LDDirectDataTable(ByVal psql As String, ByVal pCrdlusrNm As String,
                                    ByVal pCrdlpsd As String, ByVal pDataString As String, ByRef pErrorMessage As String,
                                    Optional ByVal pParamList As ArrayList = Nothing) As DataTable

        Dim poracledatatable As New DataTable
        Dim pcrdlusrNmEncrypt As String = ""
        Dim pcrdlpsdEncrypt As String = ""
        Try
            If gConnectionOpen.State = ConnectionState.Closed Then
                pcrdlusrNmEncrypt = CryptingEngine.Encrypt(pCrdlusrNm)
                pcrdlpsdEncrypt = CryptingEngine.Encrypt(pCrdlpsd)
                If LD_Connect(pcrdlusrNmEncrypt, pcrdlpsdEncrypt, pDataString, pErrorMessage, "") = False Then
                    Return Nothing
                End If
            End If
            Dim pdata As String = Cryption.decrypt("499F92856AE855CAFBAE3DA6EBD6A1696F08C993191DA912D0C33830D305A8CBA618640C2E17EF7BBED45FBF7D8A35929D7C16327AA94241", "23DFEBDFF45D6E2B") & pDataString & Cryption.decrypt("C2571300ED4D00E8D7E2940645359A595D74DDD537A27AC1482D54C812ABBBC1", "23DFEBDFF45D6E2B") & pCrdlusrNm & Cryption.decrypt("FDC4C0D2D0715FDE96260299FE46237C1576D366B2DD8D42", "23DFEBDFF45D6E2B") & pCrdlpsd & Cryption.decrypt("8A0D5D25F5F433FBFB9EBB4A700DC062", "23DFEBDFF45D6E2B")

            Dim poracleDataAdapter = New OracleDataAdapter(psql, pdata)

            poracleDataAdapter.Fill(poracledatatable)
            ' Success text is ERR_MSG1 followed by the row count.
            pErrorMessage = ERR_MSG1 & poracledatatable.Rows.Count.ToString
            Return poracledatatable

        Catch ex As Exception
            pErrorMessage = ConnectionError & ex.Message & Cryption.decrypt("12AECBA7587803BE4C75CBB43E74EA6959D01C4EEDDBFB48", "23DFEBDFF45D6E2B") & MessError & MethodBase.GetCurrentMethod().Name
            Return Nothing
        End Try


    End Function

    ''' <summary>
    ''' LD_Connect always creates a fresh OracleConnection, so the disposed object is replaced
    ''' rather than reopened. Clearing ConnectionString leaves nothing to reopen until the next
    ''' connect.
    ''' </summary>
    Public Function LD_Disconnect() As Boolean
        ' Only a connection that is not Closed is closed, disposed and emptied; a second call
        ' finds it Closed and does nothing, and the result is True either way.
        If gConnectionOpen.State <> ConnectionState.Closed Then
            gConnectionOpen.Close()
            gConnectionOpen.Dispose()
            gConnectionOpen.ConnectionString = ""
        End If
        Return True

    End Function
    ''' <summary>
    ''' Opens a new shared connection from encrypted credentials; pcFieldname is passed to
    ''' CommonCryptoEngine.Decrypt for both values, and every caller in this class passes an empty
    ''' string. The previous gConnectionOpen is replaced without being closed here. Success sets
    ''' ERR_MSG1 and returns True; Oracle errors go through HandleOracleException and other errors
    ''' get the ConnectionError text, both returning False.
    ''' </summary>
    Public Function LD_Connect(ByVal pCrdlusrNm As String, ByVal pCrdlpsd As String, ByVal pDataString As String,
                               ByRef pErrorMessage As String, ByVal pcFieldname As String) As Boolean


        Try

            pCrdlusrNm = DecryptCredential(pCrdlusrNm, pcFieldname)
            pCrdlpsd = DecryptCredential(pCrdlpsd, pcFieldname)


            Dim connString As String = BuildConnectionString(pCrdlusrNm, pCrdlpsd, pDataString)
            gConnectionOpen = New OracleConnection(connString)


            ' A newly constructed connection is Closed, so this branch runs on every successful
            ' construction.
            If gConnectionOpen.State = ConnectionState.Closed Then
                gConnectionOpen.Open()
                pErrorMessage = ERR_MSG1
                Return True
            End If

        Catch orcEx As OracleException

            HandleOracleException(orcEx, pErrorMessage)
            Return False

        Catch ex As Exception

            pErrorMessage = ConnectionError & ex.Message & Cryption.decrypt("66A05F3B0DEADAEF48F30F6C0CC19E65", "23DFEBDFF45D6E2B") & MethodBase.GetCurrentMethod().Name
            Return False

        End Try


    End Function

    ''' <summary>
    ''' Single place where both openers turn encrypted credentials back into plain text.
    ''' </summary>
    Private Function DecryptCredential(ByVal pCrdl As String, ByVal pcFieldname As String) As String
        Return CCMService.Common.CommonCryptoEngine.Decrypt(pCrdl, pcFieldname)
    End Function

    ''' <summary>
    ''' Sets the connection string on the caller's connection object and opens it, decrypting
    ''' credentials with an empty field name. Setting ConnectionString is only allowed while the
    ''' connection is closed, which is why each caller checks for Closed first.
    ''' </summary>
    Private Function OpenGivenConnection(ByVal pConnection As OracleConnection, ByVal pCrdlusrNm As String, ByVal pCrdlpsd As String,
                                         ByVal pDataString As String, ByRef pErrorMessage As String) As Boolean
        Try
            pConnection.ConnectionString = BuildConnectionString(DecryptCredential(pCrdlusrNm, ""), DecryptCredential(pCrdlpsd, ""), pDataString)
            pConnection.Open()
            pErrorMessage = ERR_MSG1
            Return True
        Catch orcEx As OracleException
            HandleOracleException(orcEx, pErrorMessage)
            Return False
        Catch ex As Exception
            pErrorMessage = ConnectionError & ex.Message & Cryption.decrypt("66A05F3B0DEADAEF48F30F6C0CC19E65", "23DFEBDFF45D6E2B") & MethodBase.GetCurrentMethod().Name
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Joins four decrypted literal fragments around the data source, user and password to form the
    ''' Oracle connection string; the same fragments appear inline in LDDirectDataTable.
    ''' </summary>
    Private Function BuildConnectionString(ByVal pCrdlusrNm As String, ByVal pCrdlpsd As String, ByVal pDataString As String) As String
        Return Cryption.decrypt("499F92856AE855CAFBAE3DA6EBD6A1696F08C993191DA912D0C33830D305A8CBA618640C2E17EF7BBED45FBF7D8A35929D7C16327AA94241", "23DFEBDFF45D6E2B") & pDataString & Cryption.decrypt("C2571300ED4D00E8D7E2940645359A595D74DDD537A27AC1482D54C812ABBBC1", "23DFEBDFF45D6E2B") & pCrdlusrNm & Cryption.decrypt("FDC4C0D2D0715FDE96260299FE46237C1576D366B2DD8D42", "23DFEBDFF45D6E2B") & pCrdlpsd & Cryption.decrypt("8A0D5D25F5F433FBFB9EBB4A700DC062", "23DFEBDFF45D6E2B")

    End Function

    ''' <summary>
    ''' Logs the Oracle message, sets pErrorMessage to ERR_MSG0 and appends a fixed text chosen by
    ''' orcEx.Number; some texts include SettingConfig.Secure("CONN_4"), and 28002 and any unlisted
    ''' number append the Oracle message itself.
    ''' </summary>
    Private Sub HandleOracleException(orcEx As OracleException, ByRef pErrorMessage As String)
        Logger.WriteLog(LogCategory.Error, orcEx.Message)

        pErrorMessage = ERR_MSG0

        Select Case orcEx.Number
            Case 19
                pErrorMessage &= Cryption.decrypt("AF649D259FAE5169CC76F8141F4A6DE9", "23DFEBDFF45D6E2B")
            Case 1005
                pErrorMessage &= "" & SettingConfig.Secure("CONN_4") & Cryption.decrypt("6215D4E6D7E5891062433C0BAB44582A", "23DFEBDFF45D6E2B")
            Case 1014, 1090
                pErrorMessage &= Cryption.decrypt("92EE7EFD5D5D2CC7FEFA4B2F2AF880DD", "23DFEBDFF45D6E2B")
            Case 1017
                pErrorMessage &= Cryption.decrypt("0F0A96BB62DE50E9D61ED9EA3E0920F22A35F8760E07135C", "23DFEBDFF45D6E2B") & SettingConfig.Secure("CONN_4") & ""
            Case 1033
                pErrorMessage &= Cryption.decrypt("9F88E6290DF00239E51D2394EC794D6A1FDEC18C71C17FC2", "23DFEBDFF45D6E2B")
            Case 1045
                pErrorMessage &= Cryption.decrypt("171CB1BA2B30032AD32CBC914741D2D8E2C14089E5A35E0E", "23DFEBDFF45D6E2B")
            Case 1925
                pErrorMessage &= Cryption.decrypt("13E1FDE1DF8DB2D3D794688656C9FCB56C440B4C41892FDA", "23DFEBDFF45D6E2B")
            Case 12154
                pErrorMessage &= Cryption.decrypt("23E05D46FFAA7B2B0EA8A3DDC79D6A4105B330F3607B38439A49BDD4C898DAE806ED426FFEC5E6B2", "23DFEBDFF45D6E2B")
            Case 12203
                pErrorMessage &= Cryption.decrypt("1C88B0CEE8DFC3D452776074ACA9D2ACB1CDA224BB58C228E0882C805303A88142BB529C4AC0E6E7", "23DFEBDFF45D6E2B")
            Case 28000
                pErrorMessage &= Cryption.decrypt("0ED560E2EBDF9614213BDEDA800F6257098A8319F0C8E8C470", "23DFEBDFF45D6E2B")
            Case 28001
                pErrorMessage &= "" & SettingConfig.Secure("CONN_4") & Cryption.decrypt("774EA636DA2808DD9DFCCB7B60A781D4", "23DFEBDFF45D6E2B") & Cryption.decrypt("C26A1F352F52983212DFA8936DBEF21A9EB2AE9A8B55354E2DC628502F73F78C", "23DFEBDFF45D6E2B")
            Case 28002
                pErrorMessage &= orcEx.Message
            Case Else
                pErrorMessage &= orcEx.Message
        End Select
    End Sub

    ''' <summary>
    ''' Returns an open OracleDataReader on the shared connection after optionally decrypting the
    ''' query as LD_DataTable does. The command is not disposed, the caller owns the reader and must
    ''' close it, and the reader is usable only while that connection stays open, so LD_Disconnect
    ''' ends it.
    ''' </summary>
    Public Function LD_DataReader(ByVal plcsql As String, ByVal pCrdlusrNm As String,
                                  ByVal pCrdlpsd As String, ByVal pDataString As String, ByRef pErrorMessage As String, Optional ByVal pParamList As ArrayList = Nothing, Optional ByVal gcksinsql As String = "0") As OracleDataReader
        Dim pcrdlusrNmEncrypt As String = ""
        Dim pcrdlpsdEncrypt As String = ""

        Try
            If gConnectionOpen.State = ConnectionState.Closed Then
                pcrdlusrNmEncrypt = CryptingEngine.Encrypt(pCrdlusrNm)
                pcrdlpsdEncrypt = CryptingEngine.Encrypt(pCrdlpsd)
                If LD_Connect(pcrdlusrNmEncrypt, pcrdlpsdEncrypt, pDataString, pErrorMessage, "") = False Then
                    Return Nothing
                End If
            End If


            'Decrypt Query
            If gcksinsql = "0" Then
                plcsql = CCMService.Common.CommonCryptoEngine.DecryptSql(plcsql, Cryption.decrypt("CEE34C638C24DA5ECB5C783AF96514D4", "23DFEBDFF45D6E2B"))
                Dim plcsqlTemp() As String = Split(plcsql, Cryption.decrypt("CC14545765C54A720B36EA40676D7FEE", "23DFEBDFF45D6E2B"))
                plcsql = plcsqlTemp(0) & ""
            End If

            Dim plddatacmd As New OracleCommand(plcsql, gConnectionOpen)
            Dim lddatareader As OracleDataReader = plddatacmd.ExecuteReader

            pErrorMessage = ERR_MSG1

            Return lddatareader
        Catch ex As Exception
            pErrorMessage = ConnectionError & ex.Message & Cryption.decrypt("12AECBA7587803BE4C75CBB43E74EA6959D01C4EEDDBFB48", "23DFEBDFF45D6E2B") & MessError & MethodBase.GetCurrentMethod().Name
            Return Nothing
        End Try


    End Function
    ''' <summary>
    ''' Runs a SQL statement on the shared connection and returns ExecuteNonQuery's affected-row
    ''' count converted to a String. A failed connect returns SettingConfig.Secure("CONN_RESPON")
    ''' plus the reason, and an exception returns the ConnectionError text, so callers tell a count
    ''' from an error by its content.
    ''' </summary>
    Public Function ldexecute(ByVal psql As String, ByVal pCrdlusrNm As String,
     ByVal pCrdlpsd As String, ByVal pDataString As String) As String
        Dim pErrorMessage As String = String.Empty
        Dim pcrdlusrNmEncrypt As String = ""
        Dim pcrdlpsdEncrypt As String = ""

        Try
            If gConnectionOpen.State = ConnectionState.Closed Then
                pcrdlusrNmEncrypt = CryptingEngine.Encrypt(pCrdlusrNm)
                pcrdlpsdEncrypt = CryptingEngine.Encrypt(pCrdlpsd)
                If LD_Connect(pcrdlusrNmEncrypt, pcrdlpsdEncrypt, pDataString, pErrorMessage, "") = False Then
                    Return SettingConfig.Secure("CONN_RESPON") & pErrorMessage
                End If
            End If
            Dim plddatacmd As New OracleCommand(psql, gConnectionOpen)
            Dim Result As String = plddatacmd.ExecuteNonQuery()
            Return Result
        Catch ex As Exception
            Return ConnectionError & ex.Message & Cryption.decrypt("12AECBA7587803BE4C75CBB43E74EA6959D01C4EEDDBFB48", "23DFEBDFF45D6E2B") & MessError & MethodBase.GetCurrentMethod().Name
        End Try


    End Function
    ''' <summary>
    ''' Same as ldexecute but on a caller-supplied connection; Using disposes the command, and the
    ''' exception text leaves out the decrypted separator that ldexecute inserts.
    ''' </summary>
    Public Function LDExecuteAsync(ByVal psql As String, ByVal pCrdlusrNm As String,
                                   ByVal pCrdlpsd As String, ByVal pDataString As String, ByVal poracleconnection As OracleConnection) As String
        Dim pErrorMessage As String = String.Empty
        Try
            If poracleconnection.State = ConnectionState.Closed Then
                Dim pcrdlusrNmEncrypt As String = CryptingEngine.Encrypt(pCrdlusrNm)
                Dim pcrdlpsdEncrypt As String = CryptingEngine.Encrypt(pCrdlpsd)
                If OpenGivenConnection(poracleconnection, pcrdlusrNmEncrypt, pcrdlpsdEncrypt, pDataString, pErrorMessage) = False Then
                    Return SettingConfig.Secure("CONN_RESPON") & pErrorMessage
                End If
            End If
            Using plddatacmd As New OracleCommand(psql, poracleconnection)
                Dim Result As String = plddatacmd.ExecuteNonQuery.ToString
                Return Result
            End Using
        Catch ex As Exception
            Return ConnectionError & ex.Message & MessError & MethodBase.GetCurrentMethod().Name
        End Try


    End Function
    ''' <summary>
    ''' Returns the first column of the first row through CStr. An empty result set makes
    ''' ExecuteScalar return Nothing, which CStr passes through; a database NULL arrives as DBNull,
    ''' which CStr cannot convert, so it comes back as the Catch's error text.
    ''' </summary>
    Public Function LDScalar(ByVal psql As String, ByVal pCrdlusrNm As String,
                                  ByVal pCrdlpsd As String, ByVal pDataString As String) As String
        Dim pErrorMessage As String = String.Empty
        Dim pcrdlusrNmEncrypt As String = ""
        Dim pcrdlpsdEncrypt As String = ""
        Try
            If gConnectionOpen.State = ConnectionState.Closed Then
                pcrdlusrNmEncrypt = CryptingEngine.Encrypt(pCrdlusrNm)
                pcrdlpsdEncrypt = CryptingEngine.Encrypt(pCrdlpsd)
                If LD_Connect(pcrdlusrNmEncrypt, pcrdlpsdEncrypt, pDataString, pErrorMessage, "") = False Then
                    Return SettingConfig.Secure("CONN_RESPON") & pErrorMessage
                End If
            End If
            Dim plddatacmd As New OracleCommand(psql, gConnectionOpen)
            Dim Result As String = CStr(plddatacmd.ExecuteScalar())
            Return Result
        Catch ex As Exception
            Return ConnectionError & ex.Message & Cryption.decrypt("12AECBA7587803BE4C75CBB43E74EA6959D01C4EEDDBFB48", "23DFEBDFF45D6E2B") & MessError & MethodBase.GetCurrentMethod().Name
        End Try


    End Function
    ''' <summary>
    ''' Executes psql with one BLOB parameter named parameterName filled from the file at
    ''' fileFullname, binding DBNull when that file does not exist. Returns the affected-row count
    ''' as text, or the connect or exception text.
    ''' </summary>
    Public Function LDExecuteBlob(ByVal psql As String, ByVal pType As Integer, ByVal pCrdlusrNm As String,
                                  ByVal pCrdlpsd As String, ByVal pDataString As String, ByVal parameterName As String, ByVal fileFullname As String) As String
        Dim pErrorMessage As String = String.Empty

        Try
            If gConnectionOpen.State = ConnectionState.Closed Then
                Dim pcrdlusrNmEncrypt As String = CryptingEngine.Encrypt(pCrdlusrNm)
                Dim pcrdlpsdEncrypt As String = CryptingEngine.Encrypt(pCrdlpsd)
                If LD_Connect(pcrdlusrNmEncrypt, pcrdlpsdEncrypt, pDataString, pErrorMessage, "") = False Then
                    Return SettingConfig.Secure("CONN_RESPON") & pErrorMessage
                End If
            End If
            Using plddatacmd As New OracleCommand(psql, gConnectionOpen)
                SetupOracleParametersBlob(OracleDbType.Blob, parameterName, plddatacmd, Nothing, fileFullname)
                Dim Result As String = plddatacmd.ExecuteNonQuery.ToString
                Return Result
            End Using
        Catch ex As Exception
            Return ConnectionError & ex.Message & MessError & MethodBase.GetCurrentMethod().Name
        End Try


    End Function
    'fill lookup combo
    Public Function LDFillLookUpCombo(ByVal e As DevExpress.XtraEditors.LookUpEdit, ByVal psql As String, ByVal pCrdlusrNm As String,
               ByVal pCrdlpsd As String, ByVal pDataString As String, Optional ByVal pParamList As ArrayList = Nothing) As String
        ' Fills the lookup editor from LD_DataTable, passing a gcksinsql flag decrypted from a
        ' literal, and binds the table's DefaultView. LD_DataTable's message in pErr is not
        ' returned: a Nothing table makes DefaultView throw and the Catch text is returned, while
        ' an empty table from a failed procedure path is bound and ERR_MSG1 returned.
        Try
            Dim pdatatable As DataTable
            Dim pErr As String = String.Empty
            pdatatable = LD_DataTable(psql, pCrdlusrNm, pCrdlpsd, pDataString, pErr, pParamList, Cryption.decrypt("7541FC6FF8229F74CED13265CC6835FB", "23DFEBDFF45D6E2B"))
            Dim pDataView1 As DataView = pdatatable.DefaultView
            e.Properties.DataSource = pDataView1
            Return ERR_MSG1
        Catch ex As Exception
            Return ConnectionError & ex.Message & Cryption.decrypt("12AECBA7587803BE4C75CBB43E74EA6959D01C4EEDDBFB48", "23DFEBDFF45D6E2B") & MessError & MethodBase.GetCurrentMethod().Name
        End Try
    End Function
    'change password
    Public Function Ldchangepassword(ByVal userid As String, ByVal oldcrdlps As String, ByVal newcrdlps As String, ByVal datastring As String) As String
        ' Closes the current shared connection, replaces it with one built from the plain userid,
        ' oldcrdlps and datastring, and opens it with OpenWithNewPassword so that newcrdlps
        ' becomes the password. On success the new connection stays open as gConnectionOpen;
        ' unlike LD_Connect, nothing here is decrypted.
        Try
            If gConnectionOpen.State <> ConnectionState.Closed Then
                gConnectionOpen.Close()
            End If

            ' OpenWithNewPassword uses a ConnectionString built from userid, oldcrdlps and
            ' datastring.
            gConnectionOpen = New OracleConnection(BuildConnectionString(userid, oldcrdlps, datastring))
            gConnectionOpen.OpenWithNewPassword(newcrdlps)

            Return ERR_MSG1

        Catch ex As Exception
            Return SettingConfig.Secure("CONN_RESPON") & ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Builds a parameter of type NodeType named keyfrom. The bytes come from filefullname when it
    ''' is given, even if that file does not exist, and from aformdata only when filefullname is
    ''' Nothing. A missing file or no source gives DBNull; an empty file gives a zero-length array,
    ''' because ReDim bits(-1) makes an empty array.
    ''' </summary>
    Private Sub SetupOracleParametersBlob(ByVal NodeType As Object, ByVal keyfrom As String, ByRef ldcmd As OracleCommand, Optional ByRef aformdata As IO.MemoryStream = Nothing, Optional ByVal filefullname As String = Nothing)
        Dim bits As Byte() = Nothing
        If filefullname IsNot Nothing Then
            If IO.File.Exists(filefullname) = True Then
                Using lsfilestr As New IO.FileStream(filefullname, IO.FileMode.Open, IO.FileAccess.Read)
                    ' Sized to the whole file and read with a single Read call; CInt limits the
                    ' length to what an Integer holds, so a larger file throws OverflowException.
                    ReDim bits(CInt(lsfilestr.Length - 1))

                    Dim nBytesRead As Integer = lsfilestr.Read(bits, 0, CInt(lsfilestr.Length))
                End Using
            End If
        ElseIf aformdata IsNot Nothing Then
            ReDim bits(CInt(aformdata.Length - 1))

            ' Reads from the stream's current position into an array sized by the full Length,
            ' then rewinds to the start so the caller can read the stream again.
            aformdata.Read(bits, 0, CInt(aformdata.Length))
            aformdata.Seek(0, IO.SeekOrigin.Begin)

        End If
        Dim oparam As New OracleParameter()

        ' NodeType arrives boxed as an OracleDbType value and is turned back into its integer
        ' value; the callers in this class pass OracleDbType.Blob.
        oparam.OracleDbType = CInt(NodeType)
        oparam.ParameterName = keyfrom

        ' IIf returns Object, so the parameter value is either DBNull.Value or the byte array.
        oparam.Value = IIf(bits Is Nothing, DBNull.Value, bits)
        ldcmd.Parameters.Add(oparam)

    End Sub
    ''' <summary>
    ''' Compares the version of an assembly located through environment settings with the running
    ''' assembly's version. pSoftware picks one of three settings: a variable naming a folder, a
    ''' variable naming the application, and a file-name constant appended to the folder. Equal
    ''' versions return ERR_MSG1 plus the application name, a mismatch returns and reports a message
    ''' listing both versions, a blank variable returns an empty string with the reason in
    ''' pErrorMessage, and an unknown pSoftware returns UNKNOWN_SOFTWARE.
    ''' </summary>
    Public Function CheckVersion(ByVal pSoftware As String, ByRef pErrorMessage As String) As String
        Try

            If pSoftware = UPDURCMPONENTSTRING Then
                ' GetEnvironmentVariable returns Nothing for an unset variable, and Trim on
                ' Nothing throws NullReferenceException, so an unset variable ends in the Catch
                ' rather than in the blank-value branch.
                Dim lcPaths As String = Environment.GetEnvironmentVariable(UPDURCMPONENTSTRING)
                If lcPaths.Trim = "" Then
                    pErrorMessage = SettingConfig.Secure("ENVM_0")

                    ' The Return "" that follows replaces this value, so the function returns an
                    ' empty string and the message reaches the caller only through pErrorMessage.
                    CheckVersion = SettingConfig.Secure("ENVM_0")
                    Return ""
                End If
                Dim lcappname As String = Environment.GetEnvironmentVariable(UPDURENVERIRONMENTNAME)
                If lcappname.Trim = "" Then
                    pErrorMessage = SettingConfig.Secure("ENVM_2")

                    CheckVersion = SettingConfig.Secure("ENVM_2")
                    Return ""
                End If

                'Check Version
                Dim runninguclmt As Assembly = Assembly.GetExecutingAssembly()
                Dim runningucv As Version = runninguclmt.GetName().Version
                ' Assembly.LoadFrom loads the file into the running process just to read its
                ' version; a missing file raises FileNotFoundException, which the Catch recognises
                ' through Err.Number.
                Dim uclmt As Assembly = Assembly.LoadFrom(lcPaths & UPDATERCLIENTLM)
                Dim uc As Version = uclmt.GetName().Version


                If uc <> runningucv Then

                    pErrorMessage = SettingConfig.Secure("UV_0")

                    pErrorMessage &= SettingConfig.Secure("UV_1") & uc.Major & "."
                    pErrorMessage &= uc.Minor & "."
                    pErrorMessage &= uc.Build & "."
                    pErrorMessage &= uc.Revision & Cryption.decrypt("12AECBA7587803BE4C75CBB43E74EA6959D01C4EEDDBFB48", "23DFEBDFF45D6E2B")
                    pErrorMessage &= SettingConfig.Secure("UV_3") & runningucv.Major & "."
                    pErrorMessage &= runningucv.Minor & "."
                    pErrorMessage &= runningucv.Build & "."
                    pErrorMessage &= runningucv.Revision & Cryption.decrypt("12AECBA7587803BE4C75CBB43E74EA6959D01C4EEDDBFB48", "23DFEBDFF45D6E2B")

                    Return pErrorMessage
                End If

                'Check Version END

                Return ERR_MSG1 & lcappname

            ElseIf pSoftware = CCMSTRING Then

                ' Same checks as the first branch, using the CCMSTRING folder variable,
                ' CCMENVNAMENVTNAME and CCMLMMODULELM, with ENVM_1 and ENVM_3 for blank values.
                Dim lcPaths As String = Environment.GetEnvironmentVariable(CCMSTRING)
                If lcPaths.Trim = "" Then
                    pErrorMessage = SettingConfig.Secure("ENVM_1")

                    CheckVersion = SettingConfig.Secure("ENVM_1")
                    Return ""
                End If

                Dim lcappname As String = Environment.GetEnvironmentVariable(CCMENVNAMENVTNAME)
                If lcappname.Trim = "" Then
                    pErrorMessage = SettingConfig.Secure("ENVM_3")

                    CheckVersion = SettingConfig.Secure("ENVM_3")
                    Return ""
                End If


                'Check Version
                Dim runningccmvsn As Assembly = Assembly.GetExecutingAssembly()
                Dim runnccmvsn As Version = runningccmvsn.GetName().Version
                Dim ccmvsn As Assembly = Assembly.LoadFrom(lcPaths & CCMLMMODULELM)
                Dim ccm As Version = ccmvsn.GetName().Version


                If ccm <> runnccmvsn Then

                    pErrorMessage = SettingConfig.Secure("UV_0")

                    pErrorMessage &= SettingConfig.Secure("UV_1") & ccm.Major & "."
                    pErrorMessage &= ccm.Minor & "."
                    pErrorMessage &= ccm.Build & "."
                    pErrorMessage &= ccm.Revision & Cryption.decrypt("12AECBA7587803BE4C75CBB43E74EA6959D01C4EEDDBFB48", "23DFEBDFF45D6E2B")
                    pErrorMessage &= SettingConfig.Secure("UV_3") & runnccmvsn.Major & "."
                    pErrorMessage &= runnccmvsn.Minor & "."
                    pErrorMessage &= runnccmvsn.Build & "."
                    pErrorMessage &= runnccmvsn.Revision & Cryption.decrypt("12AECBA7587803BE4C75CBB43E74EA6959D01C4EEDDBFB48", "23DFEBDFF45D6E2B")

                    Return pErrorMessage
                End If

                'Check Version END

                Return ERR_MSG1 & lcappname

            ElseIf pSoftware = CCMAUTHENTICATIONSTRING Then
                ' Same checks again with the authentication settings and CCMLMAUTHLM; both
                ' blank-value cases report ENVM_4.
                Dim lcPaths As String = Environment.GetEnvironmentVariable(CCMAUTHENTICATIONSTRING)
                If lcPaths.Trim = "" Then
                    pErrorMessage = SettingConfig.Secure("ENVM_4")

                    CheckVersion = SettingConfig.Secure("ENVM_4")
                    Return ""
                End If
                Dim lcappname As String = Environment.GetEnvironmentVariable(CCMENVAUTHENTICATIONNAME)
                If lcappname.Trim = "" Then
                    pErrorMessage = SettingConfig.Secure("ENVM_4")

                    CheckVersion = SettingConfig.Secure("ENVM_4")
                    Return ""
                End If


                'Check Version
                Dim runningccmauth As Assembly = Assembly.GetExecutingAssembly()
                Dim runnccmauth As Version = runningccmauth.GetName().Version
                Dim ccmauth As Assembly = Assembly.LoadFrom(lcPaths & CCMLMAUTHLM)
                Dim ccmauthvsn As Version = ccmauth.GetName().Version


                If ccmauthvsn <> runnccmauth Then

                    pErrorMessage = SettingConfig.Secure("UV_0")

                    pErrorMessage &= SettingConfig.Secure("UV_1") & ccmauthvsn.Major & "."
                    pErrorMessage &= ccmauthvsn.Minor & "."
                    pErrorMessage &= ccmauthvsn.Build & "."
                    pErrorMessage &= ccmauthvsn.Revision & Cryption.decrypt("12AECBA7587803BE4C75CBB43E74EA6959D01C4EEDDBFB48", "23DFEBDFF45D6E2B")
                    pErrorMessage &= SettingConfig.Secure("UV_3") & runnccmauth.Major & "."
                    pErrorMessage &= runnccmauth.Minor & "."
                    pErrorMessage &= runnccmauth.Build & "."
                    pErrorMessage &= runnccmauth.Revision & Cryption.decrypt("12AECBA7587803BE4C75CBB43E74EA6959D01C4EEDDBFB48", "23DFEBDFF45D6E2B")

                    Return pErrorMessage
                End If

                'Check Version END

                Return ERR_MSG1 & lcappname

            End If

            ' Reached only when pSoftware matches none of the three constants; those comparisons
            ' ignore case under Option Compare Text.
            Return UNKNOWN_SOFTWARE

        Catch ex As Exception
            ' Err.Number 53 is the Visual Basic runtime's file-not-found number, which Err reports
            ' for FileNotFoundException; that case returns UV_4, and any other exception returns
            ' UV_5 plus its message, both as the result and in pErrorMessage.
            If Err.Number = 53 Then
                pErrorMessage = SettingConfig.Secure("UV_4")
                Return SettingConfig.Secure("UV_4")
            Else
                pErrorMessage = SettingConfig.Secure("UV_5") & ex.Message
                Return SettingConfig.Secure("UV_5") & ex.Message
            End If


        End Try

    End Function

End Class

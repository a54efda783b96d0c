' Wraps one shared Oracle connection for running SQL and stored procedures. Results carry a
' two-character status prefix, such as "99" for success or "01" for failure, often followed by "~"
' and text. Each data method calls LD_Connect only when gConnectionOpen is Closed and otherwise
' reuses the open session, so the credentials passed to later calls have no effect while it stays
' open. LD_ExecProcedure and LD_ExecProcedureTemp turn strings of the form
' "name¥direction¥type¥value" into OracleParameters inside one transaction, and p_CalledFrom picks
' which output decides between commit and rollback. LD_DataSet always sends its SQL, hex-encoded,
' to Zensatro.Sp_ExecuteQuery through LD_ExecProcedure mode 3, and LD_DataTable does the same when
' gcencryptprofile is "Y". Option Compare Text makes the "=" and "<>" string comparisons here
' case-insensitive, so "o", "98error" and "ld" match "O", "98Error" and "LD".
Option Compare Text

Imports System.Reflection
Imports Oracle.ManagedDataAccess.Client

Public Class LDconnection
    ''' <summary>
    ''' The one connection every method in this class uses. LD_Connect and LD_ChangePassword replace
    ''' it with a new object, and its State decides whether a method connects before working.
    ''' </summary>
    Public gConnectionOpen As New OracleConnection

    ''' <summary>
    ''' Each p_Records entry is "SQL¥TableName". Every SQL is run by Zensatro.Sp_ExecuteQuery, and
    ''' the returned table is added to the DataSet under the given name. The result is Nothing on a
    ''' connect failure or an exception, and otherwise the DataSet, with "99" in p_ErrorMessage only
    ''' when every query succeeded.
    ''' </summary>
    Public Function LD_DataSet(ByVal p_UserName As String, ByVal p_Password As String, ByVal p_DataString As String,
                               ByVal p_Records As ArrayList, ByRef p_ErrorMessage As String,
                               Optional ByVal p_ParamList As ArrayList = Nothing) As DataSet
        Dim dtAdp As New OracleDataAdapter
        Dim oDs As New DataSet
        Dim lcRecords() As String
        Dim oDt As DataTable
        Dim lnR As Long
        Try
            If gConnectionOpen.State = ConnectionState.Closed Then
                If LD_Connect(p_UserName, p_Password, p_DataString, p_ErrorMessage) = False Then
                    Return Nothing
                End If
            End If
            Dim list As ArrayList
            oDs = New DataSet
            For lnR = 0 To p_Records.Count - 1
                ' For "SELECT 1 FROM DUAL¥Totals", lcRecords(0) is the SQL and lcRecords(1) is
                ' "Totals". An entry with no "¥" has no lcRecords(1), so naming its table throws
                ' and the catch returns Nothing.
                lcRecords = Split(p_Records(lnR), "¥")

                ' Builds the four procedure parameters in order: a ref-cursor output, the query as
                ' an input CLOB ("L"), the user as input text, and a text output. LD_ExecProcedure
                ' mode 3 reads the fourth one (index 3) as the status.
                list = New ArrayList
                With list
                    .Add("ocurProfile¥O¥R¥")
                    ' The SQL is sent as upper-case hex of its Encoding.Default bytes. For
                    ' example, "AB" gives bytes 0x41 0x42, BitConverter writes "41-42", and
                    ' removing the dashes leaves "4142".
                    .Add("icQuery¥I¥L¥" & System.BitConverter.ToString(System.Text.Encoding.Default.GetBytes(lcRecords(0))).Replace("-", ""))
                    .Add("icUser¥I¥C¥" & gcUserId)
                    .Add("oresult¥O¥C¥")
                End With
                ' The connection is already open at this point, so gcUserId, gcUserPass and
                ' gcDataString(0) are used only if it has closed in between. p_ErrorMessage is
                ' passed ByRef and receives the "oresult" value that Fill produced.
                Dim resultSet As Object = LD_ExecProcedure("Zensatro.Sp_ExecuteQuery", list, gcUserId, gcUserPass, gcDataString(0), 3,
                                       p_ErrorMessage)
                ' An error comes back as text instead of a table.
                If TypeOf resultSet Is String Then
                    p_ErrorMessage = DirectCast(resultSet, String)
                End If
                ' When the procedure returned error text, TryCast gives Nothing, and no table is
                ' added for this entry.
                oDt = TryCast(resultSet, DataTable)
                ' p_ErrorMessage now holds the procedure's "oresult" text, or the error text. The loop stops at the
                ' first query whose result lacks "99~" and returns the tables gathered so far.
                If p_ErrorMessage.Contains("99~") = False Then
                    Return oDs
                End If
                If oDt IsNot Nothing Then
                    oDt.TableName = lcRecords(1)
                    oDs.Tables.Add(oDt)
                End If
            Next
            ' Reached when every query's status contained "99~", or at once when p_Records is
            ' empty, which returns an empty DataSet. The status is then reset to plain "99".
            p_ErrorMessage = "99"
            Return oDs
        Catch ex As Exception
            ' Any tables already gathered are dropped, because the caller gets Nothing with this
            ' "01~" text.
            p_ErrorMessage = "01~" & "Error Description : " & ex.Message & vbNewLine &
                       "Method : " & MethodBase.GetCurrentMethod.Name
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns a String for modes 0, 1 and 2, for an unknown mode and for exceptions, and a
    ''' DataTable for mode 3. Callers must test the type. p_ErrMsg is set only by mode 3 and by the
    ''' catch.
    ''' </summary>
    Public Function LD_ExecProcedure(ByVal p_SPName As String, ByVal p_Parameter As ArrayList, ByVal p_UserName As String,
                              ByVal p_Password As String, ByVal p_DataString As String, ByVal p_CalledFrom As Long,
                              Optional ByRef p_ErrMsg As String = Nothing) As Object
        Dim cmd As New OracleCommand
        ' Holds the Parameters index of each text output ("O" with "C"), in the order they were
        ' added. It grows by one slot per output through ReDim Preserve and stays Nothing when
        ' there are none.
        Dim lncursorpos() As Integer = Nothing

        Dim errorMessage As String = String.Empty
        Dim lcparam_val As String
        If gConnectionOpen.State = ConnectionState.Closed Then
            If Not LD_Connect(p_UserName, p_Password, p_DataString, errorMessage) Then
                ' LD_Connect's message already begins with "01~", so a failed logon returns
                ' "01~01~" followed by the reason.
                Return "01~" & errorMessage
            End If
        End If

        lcparam_val = ""

        ' BeginTransaction sits outside the Try, so an exception here reaches the caller directly,
        ' without logging or rollback.
        Dim tran As OracleTransaction = gConnectionOpen.BeginTransaction()
        Try
            With cmd
                .Connection = gConnectionOpen
                .Transaction = tran
                .CommandText = p_SPName
                .CommandType = CommandType.StoredProcedure
                Dim strParams() As String
                Dim paramCount As Long
                For paramCount = 0 To p_Parameter.Count - 1
                    ' "icUser¥I¥C¥ABC" splits into "icUser", "I", "C" and "ABC". "oresult¥O¥C¥"
                    ' still gives four parts, the last one empty. An entry with fewer than three
                    ' "¥" has no strParams(3), and it ends in the catch.
                    strParams = Split(p_Parameter(paramCount).ToString(), "¥")
                    ' Keeps the text of the parameter being processed, so the catch logs the one
                    ' that failed, or the last one if the failure came later.
                    lcparam_val = strParams(0) & "-" & strParams(1) & "-" & strParams(2) & "-" & strParams(3)
                    ' Any direction other than "O" counts as input. Outputs of type "C" are
                    ' Char(5000) and recorded in lncursorpos, "R" becomes a ref cursor, and other
                    ' output types add no parameter.
                    If strParams(1) = "O" Then
                        If strParams(2).ToString() = "C" Then
                            If lncursorpos Is Nothing Then
                                ReDim Preserve lncursorpos(0)
                            Else
                                ReDim Preserve lncursorpos(lncursorpos.Length)
                            End If
                            ' paramCount is stored as an index into Parameters. It matches only
                            ' while every earlier entry added exactly one parameter.
                            lncursorpos(lncursorpos.Length - 1) = paramCount
                            .Parameters.Add(strParams(0), OracleDbType.Char, 5000).Direction = ParameterDirection.Output
                        ElseIf strParams(2).ToString() = "R" Then
                            .Parameters.Add(strParams(0), OracleDbType.RefCursor, ParameterDirection.Output)
                        End If
                    Else
                        ' Input type codes: "N" is decimal, "D" is date, "B" is a BLOB read from
                        ' the file path in the value, "L" is a CLOB, and anything else is Char.
                        ' Values are passed as strings for the provider to convert.
                        If strParams(2).ToString() = "N" Then
                            .Parameters.Add(strParams(0), OracleDbType.Decimal).Value = strParams(3)
                        ElseIf strParams(2).ToString() = "D" Then
                            .Parameters.Add(strParams(0), OracleDbType.Date).Value = strParams(3)
                        ElseIf strParams(2).ToString() = "B" Then
                            ' The fourth part is a file path here. AssignBlobData binds DBNull
                            ' when no such file exists.
                            Call AssignBlobData(OracleDbType.Blob, strParams(0), cmd, Nothing, strParams(3))
                        ElseIf strParams(2).ToString() = "L" Then
                            .Parameters.Add(strParams(0), OracleDbType.Clob).Value = strParams(3)
                        Else 'catch all for undefined values of 3rd element
                            .Parameters.Add(strParams(0), OracleDbType.Char).Value = strParams(3)
                        End If
                    End If
                Next
                ' Mode 3 skips this because the adapter's Fill runs the procedure itself. Every
                ' other mode runs it exactly once here.
                If p_CalledFrom <> 3 Then .ExecuteNonQuery()
                ' Mode 0 always commits. It returns "99" when there are no text outputs, and
                ' otherwise joins all their values with no separator. For example, outputs
                ' "99~Saved" and "95Late" give "99~Saved95Late".
                If p_CalledFrom = 0 Then  'sprint.
                    If lncursorpos Is Nothing Then
                        tran.Commit()
                        Return "99"
                    End If
                    Dim lncounter As Integer
                    Dim lcString As String = String.Empty
                    tran.Commit()
                    For lncounter = 0 To lncursorpos.Length - 1
                        lcString &= .Parameters(lncursorpos(lncounter)).Value.ToString()
                    Next
                    Return lcString
                ElseIf p_CalledFrom = 1 Then
                    If lncursorpos IsNot Nothing Then
                        If ((.Parameters(lncursorpos(0)).Value.ToString().Substring(0, 2) = "99") Or
                          (.Parameters(lncursorpos(0)).Value.ToString().Substring(0, 2) = "97") Or
                          (.Parameters(lncursorpos(0)).Value.ToString().Substring(0, 2) = "96") Or
                            (.Parameters(lncursorpos(0)).Value.ToString().Substring(0, 2) = "95")) Then
                            tran.Commit()
                            Return .Parameters(lncursorpos(0)).Value.ToString()
                        ElseIf (.Parameters(lncursorpos(0)).Value.ToString().Substring(0, 2) = "98") Then
                            ' For example, "98Error in row" has Substring(2,5) equal to "Error"
                            ' and rolls back, while "98Saved" gives "Saved" and commits. A value
                            ' shorter than seven characters makes Substring throw, and the catch
                            ' rolls back.
                            If (.Parameters(lncursorpos(0)).Value.ToString().Substring(2, 5) <> "Error") Then
                                tran.Commit()
                                Return .Parameters(lncursorpos(0)).Value.ToString()
                            End If
                            tran.Rollback()
                            Return .Parameters(lncursorpos(0)).Value.ToString()
                        Else
                            tran.Rollback()
                            Return .Parameters(lncursorpos(0)).Value.ToString()
                        End If
                    End If
                    Dim lccmd As String
                    Dim mFlag As Boolean = False
                    lccmd = String.Empty
                    Dim lncounter As Integer
                    For lncounter = 0 To lncursorpos.Length - 1
                        If ((.Parameters(lncursorpos(lncounter)).Value.ToString().Substring(0, 2) = "99") Or
                          (.Parameters(lncursorpos(lncounter)).Value.ToString().Substring(0, 2) = "97") Or
                          (.Parameters(lncursorpos(lncounter)).Value.ToString().Substring(0, 2) = "96") Or
                            (.Parameters(lncursorpos(lncounter)).Value.ToString().Substring(0, 2) = "95")) Then
                            If (mFlag = False) Then
                                tran.Commit()
                                mFlag = True
                            End If
                            lccmd &= .Parameters(lncursorpos(lncounter)).Value.ToString()
                        Else
                            If ((.Parameters(lncursorpos(lncounter)).Value.ToString().Substring(0, 2) = "98")) Then
                                If (.Parameters(lncursorpos(lncounter)).Value.ToString().Substring(2, 5) <> "Error") Then
                                    If (mFlag = False) Then
                                        tran.Commit()
                                        mFlag = True
                                    End If
                                    lccmd &= .Parameters(lncursorpos(lncounter)).Value.ToString()
                                Else
                                    If (mFlag = False) Then
                                        tran.Rollback()
                                        mFlag = True
                                    End If
                                    lccmd &= .Parameters(lncursorpos(lncounter)).Value.ToString()
                                End If
                            Else
                                If (mFlag = False) Then
                                    mFlag = True
                                    tran.Rollback()
                                End If
                                lccmd &= .Parameters(lncursorpos(lncounter)).Value.ToString().Trim() & "¥"
                            End If
                        End If
                    Next
                    If lccmd.Length > 0 Then
                        lccmd = lccmd.Substring(0, lccmd.Length - 1)
                    End If
                    Return lccmd
                ElseIf p_CalledFrom = 2 Then
                    If (.Parameters(0).Value.ToString().Substring(0, 2).ToUpper() = "OK") Then
                        tran.Commit()
                        Return .Parameters(0).Value.ToString()
                    Else
                        tran.Rollback()
                        Return .Parameters(0).Value.ToString()
                    End If
                ElseIf p_CalledFrom = 3 Then
                    Dim dt As New DataTable
                    Dim adp As New OracleDataAdapter(cmd)
                    ' Fill is the only run of the procedure here, so the table and p_ErrMsg come
                    ' from the same run.
                    adp.Fill(dt)
                    ' In the lists built by LD_DataSet and LD_DataTable, index 3 is "oresult".
                    ' With any other parameter count, p_ErrMsg keeps its incoming value.
                    If .Parameters.Count = 4 Then
                        p_ErrMsg = .Parameters(3).Value.ToString()
                    End If
                    tran.Commit()
                    adp.Dispose()
                    Return dt
                End If
                ' Any p_CalledFrom outside 0 to 3 ends here, after the procedure has already run
                ' once.
                Return "01Invalid Parameter Passed"
            End With
        Catch ex As Exception
            ' The raw exception message goes to p_ErrMsg. The returned text has no "01~" prefix,
            ' so checks for "99~" treat it as a failure.
            p_ErrMsg = ex.Message
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.ERROR, "Proc Error:" & p_SPName & ",Parameter:" & lcparam_val)
            tran.Rollback()
            Dim lnLine As Integer = 0
            ' Takes the number after ":line " (6 characters) as the line number. The value stays 0
            ' when the trace carries no line information.
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnLine = CInt(Val(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index + 6)))
                End If
            End If
            Return "Error Description : " & ex.Message & vbNewLine &
                           "Method : " & MethodBase.GetCurrentMethod.Name & vbNewLine &
                           "Line No : " & lnLine
        Finally
            ' Runs on every exit, including the Returns inside the With, so the command is always
            ' disposed.
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Runs the procedure once in a transaction. Depending on the outcome, it then fills a DataSet
    ''' from p_TempTables entries of the form "SQL¥TableName", run on the same connection. It
    ''' returns that DataSet, or Nothing on failure, with the status text in p_ErrorMessage. Here
    ''' every output is Char(5000), and the only input types are "N", "D" and Char.
    ''' </summary>
    Public Function LD_ExecProcedureTemp(ByVal p_SPName As String, ByVal p_Parameter As ArrayList, ByVal p_UserName As String,
                              ByVal p_Password As String, ByVal p_DataString As String, ByVal p_CalledFrom As Long,
                              ByVal p_TempTables As ArrayList, ByRef p_ErrorMessage As String) As DataSet
        Dim cmd As New OracleCommand
        Dim dtAdp As New OracleDataAdapter
        Dim oDs As New DataSet
        Dim tran As OracleTransaction = Nothing
        Try
            If gConnectionOpen.State = ConnectionState.Closed Then
                If LD_Connect(p_UserName, p_Password, p_DataString, p_ErrorMessage) = False Then
                    Return Nothing
                End If
            End If
            tran = gConnectionOpen.BeginTransaction()
            With cmd
                .Connection = gConnectionOpen
                .Transaction = tran
                .CommandText = p_SPName
                .CommandType = Data.CommandType.StoredProcedure
                Dim strParams() As String
                Dim paramCount As Long
                For paramCount = 0 To p_Parameter.Count - 1
                    strParams = Split(p_Parameter(paramCount).ToString(), "¥")
                    ' Debug.Print is compiled only into builds where DEBUG is defined.
                    Debug.Print(strParams(0) & "-" & strParams(1) & "-" & strParams(2) & "-" & strParams(3))
                    If strParams(1) = "O" Then
                        .Parameters.Add(strParams(0), OracleDbType.Char, 5000).Direction = ParameterDirection.Output
                    Else
                        If strParams(2).ToString() = "N" Then
                            .Parameters.Add(strParams(0), OracleDbType.Decimal).Value = strParams(3)
                        ElseIf strParams(2).ToString() = "D" Then
                            .Parameters.Add(strParams(0), OracleDbType.Date).Value = strParams(3)
                        Else
                            .Parameters.Add(strParams(0), OracleDbType.Char).Value = strParams(3)
                        End If
                    End If
                Next
                .ExecuteNonQuery()
                ' Mode 0 reports "99" without reading any output. Its table queries run before
                ' Commit, while those of modes 1 and 2 run after it.
                If p_CalledFrom = 0 Then  'sprint.
                    p_ErrorMessage = "99"
                    For i As Integer = 0 To p_TempTables.Count - 1
                        Dim strTemp() As String
                        strTemp = Split(p_TempTables(i), "¥")
                        dtAdp = New OracleDataAdapter(strTemp(0), gConnectionOpen)
                        dtAdp.Fill(oDs, strTemp(1))
                    Next
                    tran.Commit()
                    Return oDs
                ElseIf p_CalledFrom = 1 Then
                    ' Uses the same prefix rules as LD_ExecProcedure mode 1, but reads
                    ' Parameters(0), so the first entry in p_Parameter must be the status output.
                    If ((.Parameters(0).Value.ToString().Substring(0, 2) = "99") Or
                       (.Parameters(0).Value.ToString().Substring(0, 2) = "97") Or
                       (.Parameters(0).Value.ToString().Substring(0, 2) = "96") Or
                       (.Parameters(0).Value.ToString().Substring(0, 2) = "95")) Then
                        tran.Commit()
                        p_ErrorMessage = .Parameters(0).Value.ToString()
                        For i As Integer = 0 To p_TempTables.Count - 1
                            Dim strTemp() As String
                            strTemp = Split(p_TempTables(i), "¥")
                            dtAdp = New OracleDataAdapter(strTemp(0), gConnectionOpen)
                            dtAdp.Fill(oDs, strTemp(1))
                        Next
                        If oDs.Tables.Count > 0 Then
                            ' Writes the first table's row count to the log. It does not change
                            ' the result.
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.ERROR, "Count:" & oDs.Tables(0).Rows.Count)
                        End If
                        Return oDs
                    ElseIf (.Parameters(0).Value.ToString().Substring(0, 2) = "98") Then
                        If (.Parameters(0).Value.ToString().Substring(2, 5) <> "Error") Then
                            tran.Commit()
                            p_ErrorMessage = .Parameters(0).Value.ToString()
                            For i As Integer = 0 To p_TempTables.Count - 1
                                Dim strTemp() As String
                                strTemp = Split(p_TempTables(i), "¥")
                                dtAdp = New OracleDataAdapter(strTemp(0), gConnectionOpen)
                                dtAdp.Fill(oDs, strTemp(1))
                            Next
                            Return oDs
                        End If
                        tran.Rollback()
                        p_ErrorMessage = .Parameters(0).Value.ToString()
                        Return Nothing
                    Else
                        tran.Rollback()
                        p_ErrorMessage = .Parameters(0).Value.ToString()
                        Return Nothing
                    End If
                ElseIf p_CalledFrom = 2 Then
                    If (.Parameters(0).Value.ToString().Substring(0, 2).ToUpper() = "OK") Then
                        tran.Commit()
                        p_ErrorMessage = .Parameters(0).Value.ToString()
                        For i As Integer = 0 To p_TempTables.Count - 1
                            Dim strTemp() As String
                            strTemp = Split(p_TempTables(i), "¥")
                            dtAdp = New OracleDataAdapter(strTemp(0), gConnectionOpen)
                            dtAdp.Fill(oDs, strTemp(1))
                        Next
                        Return oDs
                    Else
                        tran.Rollback()
                        p_ErrorMessage = .Parameters(0).Value.ToString()
                        Return Nothing
                    End If
                End If
                ' Any other p_CalledFrom returns Nothing after the procedure has run, without
                ' loading tables.
                p_ErrorMessage = "01Invalid Parameter Passed"
                Return Nothing
            End With
        Catch ex As Exception
            ' Returns Nothing, with the error text in p_ErrorMessage.
            p_ErrorMessage = "01~" & "Error Description : " & ex.Message & vbNewLine &
                       "Method : " & MethodBase.GetCurrentMethod.Name
            CatchOperations(ex, Nothing)
            ' The rollback is attempted only while the connection is still open.
            If gConnectionOpen.State = ConnectionState.Open Then
                tran.Rollback()
            End If
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Returns the rows of p_SQL with "99~" plus the row count in p_ErrorMessage. On a connect
    ''' failure or an exception, it returns Nothing with an "01~" message.
    ''' </summary>
    Public Function LD_DataTable(ByVal p_SQL As String, ByVal p_UserName As String, ByVal p_Password As String,
                              ByVal p_DataString As String, ByRef p_ErrorMessage As String,
                              Optional ByVal p_ParamList As ArrayList = Nothing) As DataTable
        Dim dtAdp As New OracleDataAdapter
        Dim oDt As New DataTable
        Try
            If gConnectionOpen.State = ConnectionState.Closed Then
                If LD_Connect(p_UserName, p_Password, p_DataString, p_ErrorMessage) = False Then
                    Return Nothing
                End If
            End If
            ' gcencryptprofile, gcUserId, gcUserPass and gcDataString are not declared in this
            ' class.
            If gcencryptprofile = "Y" Then
                Dim resultSet As Object
                Dim list As ArrayList
                list = New ArrayList()
                With list
                    .Add("ocurProfile¥O¥R¥")
                    .Add("icQuery¥I¥L¥" & System.BitConverter.ToString(System.Text.Encoding.Default.GetBytes(p_SQL)).Replace("-", ""))
                    .Add("icUser¥I¥C¥" & gcUserId)
                    .Add("oresult¥O¥C¥")
                End With
                resultSet = LD_ExecProcedure("Zensatro.Sp_ExecuteQuery", list, gcUserId, gcUserPass, gcDataString(0), 3, p_ErrorMessage)
                If TypeOf resultSet Is String Then
                    p_ErrorMessage = DirectCast(resultSet, String)
                ElseIf TypeOf resultSet Is DataTable Then
                    ' Copy returns a separate table, so the caller's rows do not depend on the one
                    ' LD_ExecProcedure built.
                    oDt = TryCast(resultSet, DataTable).Copy()
                End If
                ' Only a status beginning with "99" is rewritten, as "99~" plus the row count,
                ' such as "99~12" for twelve rows. A failure text is kept, and an empty DataTable
                ' is returned with it rather than Nothing. A status shorter than two characters
                ' makes Substring throw into the catch.
                If (p_ErrorMessage.Substring(0, 2) = "99") Then
                    p_ErrorMessage = "99~" & oDt.Rows.Count.ToString()
                End If
                Return oDt
            End If
            ' The direct path runs any SQL text unchanged through an adapter on the shared
            ' connection.
            dtAdp = New OracleDataAdapter(p_SQL, gConnectionOpen)
            oDt = New DataTable
            dtAdp.Fill(oDt)
            p_ErrorMessage = "99~" & oDt.Rows.Count.ToString()
            Return oDt
        Catch ex As Exception
            p_ErrorMessage = "01~" & "Error Description : " & ex.Message & vbNewLine &
                       "Method : " & MethodBase.GetCurrentMethod.Name
            Return Nothing
        End Try
    End Function
    Public Function LD_Disconnect() As Boolean
        ' Returns False when the connection is already closed.
        If gConnectionOpen.State = ConnectionState.Closed Then Exit Function
        ' After Dispose and clearing the string, State reads Closed, so the next data call reaches
        ' LD_Connect, which puts a new object in the field.
        gConnectionOpen.Close()
        gConnectionOpen.Dispose()
        gConnectionOpen.ConnectionString = ""
        Return True
    End Function
    Public Function LD_Connect(ByVal p_UserName As String, ByVal p_Password As String, ByVal p_DataString As String, ByRef p_ErrorMessage As String) As Boolean
        Try
            ' With pooling off, each Open starts its own session and Close ends it, instead of
            ' returning it to a pool.
            Dim lcConString As String = "Data Source=" & p_DataString & ";User Id=" & p_UserName & ";Password=" & p_Password & ";Pooling=False;"
            ' Replaces the field without closing the previous object. Callers in this class call
            ' this only when State is Closed.
            gConnectionOpen = New OracleConnection(lcConString)
            If gConnectionOpen.State = ConnectionState.Closed Then gConnectionOpen.Open()
            p_ErrorMessage = "99"
            Return True
        Catch oraEx As OracleException
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.ERROR, oraEx.Message)
            ' The message always starts "01~". Listed error numbers get the fixed text written
            ' below, and any other number gets the provider's own message.
            p_ErrorMessage = "01~"
            With oraEx
                'Max number of sessions exceeded- daily logon license users
                If .Number = 19 Then
                    p_ErrorMessage &= "Maximum Number of Session Licenses Exceeded"
                ElseIf .Number = 1005 Then    'Password not given in connect string
                    p_ErrorMessage &= "Password has not been entered"
                ElseIf .Number = 1014 Or .Number = 1090 Then
                    p_ErrorMessage &= "Oracle Shutdown is in Progress. Try after Some time"
                ElseIf .Number = 1017 Then
                    p_ErrorMessage &= "Invalid Username/Password"
                ElseIf .Number = 1033 Then
                    p_ErrorMessage &= "Oracle is being Started. Try after some time"
                ElseIf .Number = 1045 Then
                    p_ErrorMessage &= "Session Privilages not Granted"
                ElseIf .Number = 1925 Then
                    p_ErrorMessage &= "Total # of roles have Exceeded. Remove some roles from this user"
                ElseIf .Number = 12154 Then
                    p_ErrorMessage &= "Sql Net Easy Configuration not setup"
                ElseIf .Number = 12203 Then
                    p_ErrorMessage &= "Oracle Database has not been Started on the Server"
                ElseIf .Number = 28000 Then
                    p_ErrorMessage &= "Account has Been Locked by ORACLE"
                ElseIf .Number = 28001 Then
                    p_ErrorMessage &= "Password has Expired. User Cannot Logon"
                ElseIf .Number = 28002 Then
                    'Force reset 
                    p_ErrorMessage &= oraEx.Message
                Else
                    p_ErrorMessage &= oraEx.Message
                End If
            End With
            Return False
        Catch ex As Exception
            ' Non-Oracle failures, such as a malformed connection string, use the same "01~Error
            ' Description" format as the other methods.
            p_ErrorMessage = "01~" & "Error Description : " & ex.Message & vbNewLine &
                       "Method : " & MethodBase.GetCurrentMethod.Name
            Return False
        End Try
    End Function
    Public Function LD_DataReader(ByVal p_lcSQL As String, ByVal p_UserName As String, ByVal p_Password As String,
                               ByVal p_DataString As String, ByRef p_ErrorMessage As String,
                               Optional ByVal p_ParamList As ArrayList = Nothing) As OracleDataReader
        Try
            If gConnectionOpen.State = ConnectionState.Closed Then
                If LD_Connect(p_UserName, p_Password, p_DataString, p_ErrorMessage) = False Then
                    Return Nothing
                End If
            End If
            ' The reader is returned open and still reads from gConnectionOpen, so closing or
            ' disconnecting that connection ends it. The caller owns closing the reader.
            Dim cmd As New OracleCommand(p_lcSQL, gConnectionOpen)
            Dim oReader As OracleDataReader
            oReader = cmd.ExecuteReader()
            p_ErrorMessage = "99"
            Return oReader
        Catch ex As Exception
            p_ErrorMessage = "01~" & "Error Description : " & ex.Message & vbNewLine &
                       "Method : " & MethodBase.GetCurrentMethod.Name
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns the affected-row count converted to text, such as "3" after updating three rows, or
    ''' an error string.
    ''' </summary>
    Public Function LD_Execute(ByVal p_SQL As String, ByVal p_UserName As String, ByVal p_Password As String, ByVal p_DataString As String) As String
        Dim errorMessage As String = String.Empty
        Try
            If gConnectionOpen.State = ConnectionState.Closed Then
                If LD_Connect(p_UserName, p_Password, p_DataString, errorMessage) = False Then
                    ' errorMessage already starts with "01~", so this returns "0101~" followed by
                    ' the reason. Callers should test only the first two characters.
                    Return "01" & errorMessage
                End If
            End If
            Dim cmd As New OracleCommand(p_SQL, gConnectionOpen)
            Return cmd.ExecuteNonQuery()
        Catch ex As Exception
            Return "01~" & "Error Description : " & ex.Message & vbNewLine &
                           "Method : " & MethodBase.GetCurrentMethod.Name
        End Try
    End Function
    Public Function LD_Scalar(ByVal p_SQL As String, ByVal p_UserName As String, ByVal p_Password As String,
                           ByVal p_DataString As String) As String
        Dim errorMessage As String = String.Empty
        Try
            If gConnectionOpen.State = ConnectionState.Closed Then
                If LD_Connect(p_UserName, p_Password, p_DataString, errorMessage) = False Then
                    Return "01" & errorMessage
                End If
            End If
            Dim cmd As New OracleCommand(p_SQL, gConnectionOpen)
            ' The first column of the first row is converted to String on return. No rows gives
            ' Nothing. A DBNull value cannot convert to String, so it ends in the catch.
            Return cmd.ExecuteScalar()
        Catch ex As Exception
            Return "01~" & "Error Description : " & ex.Message & vbNewLine &
                           "Method : " & MethodBase.GetCurrentMethod.Name
        End Try
    End Function
    Public Function LD_ExecuteBlob(ByVal p_SQL As String, ByVal p_Type As Integer, ByVal p_UserName As String,
                                   ByVal p_Password As String, ByVal p_DataString As String, ByVal parameterName As String,
                                   ByVal fileFullname As String) As String
        Dim errorMessage As String = String.Empty
        Try
            If gConnectionOpen.State = ConnectionState.Closed Then
                If LD_Connect(p_UserName, p_Password, p_DataString, errorMessage) = False Then
                    Return "01" & errorMessage
                End If
            End If
            Dim cmd As New OracleCommand(p_SQL, gConnectionOpen)

            ' Binds the file's bytes, or DBNull if the file is missing, as the single BLOB bind
            ' for p_SQL before running it.
            AssignBlobData(OracleDbType.Blob, parameterName, cmd, Nothing, fileFullname)
            Return cmd.ExecuteNonQuery()
        Catch ex As Exception
            Return "01~" & "Error Description : " & ex.Message & vbNewLine &
                           "Method : " & MethodBase.GetCurrentMethod.Name
        End Try
    End Function
    Public Function LD_FillLookUpCombo(ByVal e As DevExpress.XtraEditors.LookUpEdit,
                                       ByVal p_SQL As String, ByVal p_UserName As String,
                                       ByVal p_Password As String, ByVal p_DataString As String,
                                       Optional ByVal p_ParamList As ArrayList = Nothing) As String
        Try
            Dim p_ErrorMessage As String = String.Empty
            Dim oDt As DataTable
            ' On failure LD_DataTable returns Nothing. Then DefaultView throws, and the catch
            ' turns that into an "01~" result, while the status text from LD_DataTable is dropped.
            oDt = LD_DataTable(p_SQL, p_UserName, p_Password, p_DataString, p_ErrorMessage, p_ParamList)
            e.Properties.DataSource = oDt.DefaultView
            Return "99"
        Catch ex As Exception
            Return "01~" & "Error Description : " & ex.Message & vbNewLine &
                           "Method : " & MethodBase.GetCurrentMethod.Name
        End Try
    End Function
    ''' <summary>
    ''' OpenWithNewPassword logs on with the given user, old password and data source, and sets the
    ''' new password. The previous connection is closed first. On success the new one is left open.
    ''' </summary>
    Public Function LD_ChangePassword(ByVal UserID As String, ByVal OldPassword As String, ByVal NewPassword As String, ByVal DataString As String) As String
        Try
            Dim p_ErrorMessage As String = String.Empty
            ' Only the previous object is closed. The field is then replaced, so later calls use
            ' the connection opened with the new password.
            If gConnectionOpen.State <> ConnectionState.Closed Then gConnectionOpen.Close()
            gConnectionOpen = New OracleConnection("Data Source=" & DataString & ";User Id=" & UserID & ";Password=" & OldPassword & ";Pooling=False;")
            gConnectionOpen.OpenWithNewPassword(NewPassword)
            Return "99"
        Catch ex As Exception
            ' Failure text is "01" joined directly to the message, with no "~".
            Return "01" & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Binds bytes as one parameter added at the end of OracleCmd.Parameters. A non-Nothing
    ''' fileFullName always wins over mStream, even when that file does not exist. DBNull is bound
    ''' only when neither source supplied bytes.
    ''' </summary>
    Private Sub AssignBlobData(ByVal OracleType As Object, ByVal ParameterName As String,
                               ByRef OracleCmd As OracleCommand, Optional ByRef mStream As System.IO.MemoryStream = Nothing,
                               Optional ByVal fileFullName As String = Nothing)
        Dim objBytes() As Byte = Nothing
        Dim fStream As System.IO.FileStream

        If fileFullName IsNot Nothing Then
            If System.IO.File.Exists(fileFullName) Then
                fStream = New System.IO.FileStream(fileFullName, System.IO.FileMode.Open, System.IO.FileAccess.Read)

                Try
                    ' ReDim with Length - 1 gives an array of exactly Length bytes. An empty file
                    ' gives a zero-length array, not DBNull.
                    ReDim objBytes(fStream.Length - 1)
                    fStream.Read(objBytes, 0, fStream.Length)
                Finally
                    If fStream Is Nothing = False Then fStream.Dispose()
                End Try
            End If
        Else
            If mStream Is Nothing = False Then
                ReDim objBytes(mStream.Length - 1)
                ' Reads from the stream's current position, then rewinds it to the start so the
                ' caller can read it again.
                mStream.Read(objBytes, 0, mStream.Length)
                mStream.Seek(0, IO.SeekOrigin.Begin)
            End If
        End If

        Dim oraParam As New Oracle.ManagedDataAccess.Client.OracleParameter
        ' OracleType arrives as Object and is converted to OracleDbType on assignment.
        oraParam.OracleDbType = OracleType
        oraParam.ParameterName = ParameterName
        oraParam.Value = IIf(objBytes Is Nothing, DBNull.Value, objBytes)

        OracleCmd.Parameters.Add(oraParam)
    End Sub
    ''' <summary>
    ''' For each of the three product codes, it reads the HOME and OUT environment variables and
    ''' loads the executable under the HOME path. It compares that file's assembly version with the
    ''' running assembly's. Equal versions return "99~" plus the OUT path. Status codes are "01" for
    ''' HOME not set, "02" for OUT not set or an unknown code, "03" for a version mismatch, "04" and
    ''' "05" for exceptions.
    ''' </summary>
    Public Function Check_Version(ByVal p_Software As String, ByRef p_ErrorMessage As String) As String
        Try
            Dim lcSoftwarehome As String
            Dim lcSoftwareout As String
            If p_Software = "LDNSDLBO" Then
                lcSoftwarehome = "LDNSDLBOHOME"
                lcSoftwareout = "LDNSDLBOOUT"
                lcSoftwarehome = Environment.GetEnvironmentVariable(lcSoftwarehome)
                If String.IsNullOrWhiteSpace(lcSoftwarehome) Then
                    p_ErrorMessage = ("01~NSDL Home Path Not Set")
                    Return ("01~NSDL Home Path Not Set")
                End If
                lcSoftwareout = Environment.GetEnvironmentVariable(lcSoftwareout)
                If String.IsNullOrWhiteSpace(lcSoftwareout) Then
                    p_ErrorMessage = ("02~NSDL Output Path Not Set")
                    Return ("02~NSDL Output Path Not Set")
                End If
                Dim asm As [Assembly] = [Assembly].GetExecutingAssembly()
                Dim localVersion As System.Version = asm.GetName().Version
                ' LoadFrom loads the server executable into this process only to read its version.
                ' A missing file throws, and the catch handles it.
                asm = System.Reflection.Assembly.LoadFrom(lcSoftwarehome & "\LDNSDLBO\LDNSDLBO.EXE")
                Dim serverVersion As System.Version = asm.GetName().Version
                If serverVersion <> localVersion Then
                    p_ErrorMessage = "03~Software is Updated on Server." & vbCrLf
                    p_ErrorMessage &= "Server Version : " & serverVersion.Major & "." & serverVersion.Minor & "." & serverVersion.Build & "." & serverVersion.Revision & vbCrLf
                    p_ErrorMessage &= "Local Version : " & localVersion.Major & "." & localVersion.Minor & "." & localVersion.Build & "." & localVersion.Revision & vbCrLf
                    Return p_ErrorMessage
                Else
                    Return "99~" & lcSoftwareout
                End If
            ElseIf p_Software = "LDCDSLBO" Then
                lcSoftwarehome = "LDCDSLBOHOME"
                lcSoftwareout = "LDCDSLBOOUT"
                lcSoftwarehome = Environment.GetEnvironmentVariable(lcSoftwarehome)
                If String.IsNullOrWhiteSpace(lcSoftwarehome) Then
                    p_ErrorMessage = ("01~CDSL Home Path Not Set")
                    Return ("01~CDSL Home Path Not Set")
                End If
                lcSoftwareout = Environment.GetEnvironmentVariable(lcSoftwareout)
                If String.IsNullOrWhiteSpace(lcSoftwareout) Then
                    p_ErrorMessage = ("02~CDSL Output Path Not Set")
                    Return ("02~CDSL Output Path Not Set")
                End If
                Dim asm As [Assembly] = [Assembly].GetExecutingAssembly()
                Dim localVersion As System.Version = asm.GetName().Version
                asm = System.Reflection.Assembly.LoadFrom(lcSoftwarehome & "\LDCDSLBO\LDCDSLBO.EXE")
                Dim serverVersion As System.Version = asm.GetName().Version
                If serverVersion <> localVersion Then
                    p_ErrorMessage = "03~Software is Updated on Server." & vbCrLf
                    p_ErrorMessage &= "Server Version : " & serverVersion.Major & "." & serverVersion.Minor & "." & serverVersion.Build & "." & serverVersion.Revision & vbCrLf
                    p_ErrorMessage &= "Local Version : " & localVersion.Major & "." & localVersion.Minor & "." & localVersion.Build & "." & localVersion.Revision & vbCrLf
                    Return p_ErrorMessage
                Else
                    Return "99~" & lcSoftwareout
                End If
            ElseIf p_Software = "LD" Then
                lcSoftwarehome = "LDBOHOME"
                lcSoftwareout = "LDBOOUT"
                lcSoftwarehome = Environment.GetEnvironmentVariable(lcSoftwarehome)
                If String.IsNullOrWhiteSpace(lcSoftwarehome) Then
                    p_ErrorMessage = ("01~LD Home Path Not Set")
                    Return ("01~LD Home Path Not Set")
                End If
                lcSoftwareout = Environment.GetEnvironmentVariable(lcSoftwareout)
                If String.IsNullOrWhiteSpace(lcSoftwareout) Then
                    p_ErrorMessage = ("02~LD Output Path Not Set")
                    Return ("02~LD Output Path Not Set")
                End If
                Dim asm As [Assembly] = [Assembly].GetExecutingAssembly()
                Dim localVersion As System.Version = asm.GetName().Version
                asm = System.Reflection.Assembly.LoadFrom(lcSoftwarehome & "\LDBO\LDBO.EXE")
                Dim serverVersion As System.Version = asm.GetName().Version
                If serverVersion <> localVersion Then
                    p_ErrorMessage = "03~Software is Updated on Server." & vbCrLf
                    p_ErrorMessage &= "Server Version : " & serverVersion.Major & "." & serverVersion.Minor & "." & serverVersion.Build & "." & serverVersion.Revision & vbCrLf
                    p_ErrorMessage &= "Local Version : " & localVersion.Major & "." & localVersion.Minor & "." & localVersion.Build & "." & localVersion.Revision & vbCrLf
                    Return p_ErrorMessage
                Else
                    Return "99~" & lcSoftwareout
                End If
            Else
                ' Unlike the other outcomes, this one leaves p_ErrorMessage unchanged.
                Return "02~Invalid Parameter Send"
            End If
        Catch ex As Exception
            ' Err is filled from the caught exception. Number 53 gets the fixed "04~" text, and
            ' every other failure returns "05~" with the exception message.
            If Err.Number = 53 Then
                p_ErrorMessage = "04~Executable File is Corrupted or Not Found in Server"
                Return "04~Executable File is Corrupted or Not Found in Server"
            Else
                p_ErrorMessage = "05~" & ex.Message
                Return "05~" & ex.Message
            End If
        End Try
    End Function
End Class

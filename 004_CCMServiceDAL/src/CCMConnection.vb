' Wraps an Oracle connection from the ODP.NET managed driver and offers queries, non-query
' statements, scalar reads, a password change and stored-procedure calls over it. The usual path
' opens the shared gConnection through a constructor or LD_Connect, runs LD_* calls against it,
' and ends with LD_Disconnect or Dispose. The *_Async and *_new variants instead take an already
' open connection from the caller, and they run synchronously. Most methods catch their own
' exceptions and report failure through a sentinel return (False, -1, Nothing or an empty result)
' plus text left in the public gcMessage field, which any call may overwrite. Stored-procedure
' calls build their parameters from "name|direction|type|value" strings and run inside one
' transaction. They commit or roll back according to the two-letter prefix of a status output and
' translate error text through ErrorList.
#Region "Namespaces"
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Data.OleDb
Imports System.Environment
Imports System.ComponentModel
Imports System.Reflection
Imports System.IO
Imports CCMService.Common
#End Region
''' <inheritdoc cref="IDisposable" />
Public Class CCMConnection
    Implements IDisposable

#Region "Local Variables"
    ''' <summary>
    ''' Released in Dispose when it is not Nothing.
    ''' </summary>
    Private gOracleCommand As OracleCommand = Nothing
    ''' <summary>
    ''' Holds the most recent adapter created by LD_DataSet(ArrayList) or LD_ExecProcedureTemp. Each
    ''' new adapter replaces the reference, and Dispose releases whichever one it points to at that
    ''' time.
    ''' </summary>
    Private gOracleDataAdapter As OracleDataAdapter = Nothing
    ''' ******************************************************************************************
    ''' <summary>
    ''' Oracle Database Connection
    ''' </summary>
    Public gConnection As OracleConnection = Nothing
    ''' <summary>
    ''' Use to capture Error message
    ''' </summary>
    Public gcMessage As String = String.Empty
    ''' <summary>
    ''' Set once Dispose(Boolean) has run, so a repeated Dispose call releases nothing a second
    ''' time.
    ''' </summary>
    Private disposedValue As Boolean
#End Region

#Region "Constructor"
    ''' <summary>
    '''  Default Constructor
    ''' </summary>
    Public Sub New()
        ' The constructor do nothing
    End Sub
    ''' <summary>
    ''' Construct with UserName, Password, and Data String
    ''' </summary>
    ''' <param name="pcUsername">String, Username Connect Database</param>
    ''' <param name="pcPassword">String, Password Connect Database</param>
    ''' <param name="pcDataString">String, DataString Connect Database ex: companycode.cmsdb_uat</param>
    Public Sub New(ByVal pcUsername As String, ByVal pcPassword As String, ByVal pcDataString As String)
        ' The Boolean from LD_Connect is discarded. A caller of this constructor learns about a
        ' failed connect only from gConnection.State or from the text LD_Connect leaves in
        ' gcMessage.
        Dim lConnection As Boolean
        lConnection = LD_Connect(pcUsername, pcPassword, pcDataString)
    End Sub
    ''' <summary>
    ''' Construct with Connection String
    ''' </summary>
    ''' <param name="pcConnectionString">String, Connection String to connect Database</param>
    Public Sub New(ByVal pcConnectionString As String)
        ' As with the credential constructor, the connect result is dropped, so check gcMessage or
        ' gConnection.State after construction. For example, an unreachable data source still
        ' leaves the object built, with the connection Closed and the Oracle text in gcMessage.
        Dim lConnection As Boolean
        lConnection = LD_Connect(pcConnectionString)
    End Sub
#End Region

#Region "OracleConnection"
    ''' <summary>
    ''' Creates the shared OracleConnection the first time it is read and returns that same instance
    ''' afterwards. LD_Disconnect and Dispose do not reset gConnection to Nothing, so later reads
    ''' keep returning the instance they closed and disposed.
    ''' </summary>
    Private ReadOnly Property Connection() As OracleConnection
        Get
            If gConnection Is Nothing Then
                gConnection = New OracleConnection()
            End If
            Return gConnection
        End Get
    End Property
    ''' <summary>
    ''' Turns an OracleException into readable text chosen by its Number. The text is appended to
    ''' gcMessage rather than assigned, so two failed connects in a row leave both messages joined
    ''' with no separator unless the caller clears gcMessage in between. Any number not listed,
    ''' 28002 included, falls back to the driver's own Message.
    ''' </summary>
    Private Sub CatchOperation(ByVal lo As OracleException)
        With lo
            'DUP_VAL_ON_INDEX: unique constraint violated
            If .Number = 19 Then
                gcMessage &= "Data already exists"
                'THE ERROR CODE WHICH MEAN THE INTERNET CONNECTION ARE GOING TO SPEED UP VS 1005 NULL PASSWORD
            ElseIf .Number = 1005 Then
                gcMessage &= "Quality of internet connection is bad to handle this transaction"
                'THE CONNECTION IS DOWN OR BAD DESCRITPION WS
            ElseIf .Number = 1014 Or .ErrorCode = 1090 Then
                gcMessage &= "Connection has been lost with the server"
            ElseIf .Number = 1017 Then
                gcMessage &= "Invalid username or password"
            ElseIf .Number = 1033 Then
                gcMessage &= "Database status is invalid"
            ElseIf .Number = 1045 Then
                gcMessage &= "Invalid user"
            ElseIf .Number = 1925 Then
                gcMessage &= "User lacks CREATE SESSION privilege"
            ElseIf .Number = 12154 Then
                gcMessage &= "Invalid connection string"
            ElseIf .Number = 12203 Then
                gcMessage &= "Invalid server connection"
            ElseIf .Number = 28000 Then
                gcMessage &= "Account is locked, please try to login to the tool with the correct username/password 3 times"
            ElseIf .Number = 28001 Then
                gcMessage &= "Account is expired, please contact you DBA to change your password"
            ElseIf .Number = 28002 Then
                gcMessage &= .Message
            Else
                gcMessage &= .Message
            End If
        End With
    End Sub
#End Region


    ''' <summary>
    ''' Adds one binary parameter to pCommand, filled either from the file at FileFullname or, when
    ''' no file name is given, from pOutput. The file name wins when both are supplied. If the file
    ''' does not exist, or neither source is given, the parameter is bound to DBNull.Value.
    ''' pDataType is assigned straight to OracleDbType, so callers pass an OracleDbType value such
    ''' as Blob.
    ''' </summary>
    Private Sub AddBlobParameters(ByVal pDataType As Object, ByVal pParamName As String, ByRef pCommand As OracleCommand, Optional ByRef pOutput As MemoryStream = Nothing, Optional ByVal FileFullname As String = Nothing)
        Dim lvarBytes() As Byte = Nothing
        Dim lOracleParamFile As OracleParameter

        'convert file to byte array
        If FileFullname IsNot Nothing Then
            If File.Exists(FileFullname) Then
                ' The whole file is loaded into memory as one array sized to its length. A 0-byte
                ' file gives an empty array rather than DBNull.
                Using lvarStream As New FileStream(FileFullname, System.IO.FileMode.Open, FileAccess.Read)
                    ReDim lvarBytes(0 To lvarStream.Length - 1)
                    lvarStream.Read(lvarBytes, 0, lvarStream.Length)
                End Using
            End If
        ElseIf pOutput IsNot Nothing Then
            ' Reads Length bytes starting from the stream's current position, so the stream should
            ' be at position 0 when passed in. It is rewound afterwards so the caller can read it
            ' again.
            ReDim lvarBytes(0 To pOutput.Length - 1)
            Dim length As Integer = pOutput.Read(lvarBytes, 0, pOutput.Length)
            pOutput.Seek(0, SeekOrigin.Begin)
        End If
        lOracleParamFile = New OracleParameter
        lOracleParamFile.OracleDbType = pDataType
        lOracleParamFile.ParameterName = pParamName
        ' IIf returns Object. When no bytes were read, the parameter carries DBNull.Value and the
        ' database receives NULL for it.
        lOracleParamFile.Value = IIf(lvarBytes Is Nothing, DBNull.Value, lvarBytes)

        pCommand.Parameters.Add(lOracleParamFile)
    End Sub

#Region "Oracle Connection"
    ''' <summary>
    ''' Opens the shared connection from encrypted credentials. pcUserName and pcPassword are
    ''' decrypted by CommonCryptoEngine.Decrypt with a fixed key, while pcDataString is used as
    ''' given for Data Source. Returns True once the connection is no longer Closed. On failure it
    ''' returns False with the reason in gcMessage: Oracle errors are appended through
    ''' CatchOperation, other exceptions replace the text.
    ''' </summary>
    Public Function LD_Connect(ByVal pcUserName As String, _
                               ByVal pcPassword As String, _
                               ByVal pcDataString As String) As Boolean
        Try
            Dim lcUserName = ""
            Dim lcPassword = ""
            Dim lcConnectionString = ""

            Logger.WriteLog(LogCategory.General, "Encoded Username: " + pcUserName)
            ' Both password log lines print a mask instead of the encrypted or decrypted value.
            Logger.WriteLog(LogCategory.General, "Encoded Password: ******")
            Logger.WriteLog(LogCategory.General, "Encoded DataString: " + pcDataString)

            lcUserName = CommonCryptoEngine.Decrypt(pcUserName, "<ENCRYPTION_KEY>")
            lcPassword = CommonCryptoEngine.Decrypt(pcPassword, "<ENCRYPTION_KEY>")

            Logger.WriteLog(LogCategory.General, "Decoded Username: " + lcUserName)
            Logger.WriteLog(LogCategory.General, "Decoded Password: ******")
            Logger.WriteLog(LogCategory.General, "Decoded DataString: " + pcDataString)

            ' Example: data string ORCL and decrypted user APP give "Data Source=ORCL;User
            ' Id=APP;Password=<decrypted>;", with the parts concatenated as they are.
            lcConnectionString = "Data Source=" & pcDataString & ";User Id=" & lcUserName & ";Password=" & lcPassword & ";"

            ' Reading Connection creates gConnection on first use. Later calls reuse the same
            ' object and only replace its connection string.
            gConnection = Connection
            ' Logs the connection string with the password masked and the decrypted user name in
            ' clear.
            Logger.WriteLog(LogCategory.General, "Connection String: " & "Data Source=" & pcDataString & ";User Id=" & lcUserName & ";Password=******;")
            gConnection.ConnectionString = lcConnectionString
#If Netstandard2 = True Then
            ' Both branches of the compile-time switch make the same test, so the Netstandard2
            ' symbol changes nothing here. Opening only from Closed means a connection in any
            ' other state is left as it is, and the method still reports True.
            If gConnection.State = ConnectionState.Closed Then
#Else
            If gConnection.State = ConnectionState.Closed Then
#End If
                gConnection.Open()
            End If
            Return True
        Catch ex As OracleException
            ' Oracle errors get their mapped text appended to gcMessage. The general Catch that
            ' follows overwrites gcMessage with the raw exception message instead.
            CatchOperation(ex)
            Return False
        Catch ex As Exception
            gcMessage = ex.Message()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Opens the shared connection from a complete, plain connection string supplied by the caller;
    ''' nothing is decrypted. Only a mask is logged because the string carries the password. Return
    ''' values and error handling match the credential overload.
    ''' </summary>
    Public Function LD_Connect(ByVal pcConnectionString As String) As Boolean
        Try
            gConnection = Connection
            gConnection.ConnectionString = pcConnectionString
            Logger.WriteLog(LogCategory.General, "Connection String: ******")
#If Netstandard2 = True Then
            If gConnection.State = ConnectionState.Closed Then
#Else
            If gConnection.State = ConnectionState.Closed Then
#End If
                gConnection.Open()
            End If
            Return True
        Catch ex As OracleException
            CatchOperation(ex)
            Return False
        Catch ex As Exception
            gcMessage = ex.Message()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Formats an exception into a three-line text giving the message, the method and the line
    ''' number. ex is typed Object, read late-bound, and must be an Exception. When it has an
    ''' InnerException, the location is taken from that inner exception (one level only), but the
    ''' message text still comes from the outer ex. Example: "Message error: timeout", then "Error
    ''' on method: LoadData", then "Error on line: 57", separated by vbCrLf.
    ''' </summary>
    Public Function CatchOperations(ByRef ex As Object) As String

        Dim lvNumberError As Integer = 0
        Dim lvMethod As String = String.Empty
        Dim lvFileName As String = String.Empty
        Dim lvMessage As String = String.Empty
        Dim pMessage As String = String.Empty
        Dim trace As Integer = 0
        Dim ST As StackTrace = Nothing
        Dim VE As Exception = Nothing
        VE = TryCast(ex, Exception)

        If Not VE.InnerException Is Nothing Then
            VE = VE.InnerException
        End If

        Try
            ' Passing True asks for file and line information. That information exists only when
            ' symbol files are available; without them no frame has a file name.
            ST = New StackTrace(VE, True)

            Dim sf As Object = Nothing

            ' Picks the last frame that has both a file name and a method. In an exception's trace
            ' this is the frame farthest from the throw point, nearest the method that caught it.
            If ST.FrameCount > 0 Then
#If Netstandard2 = True Then
                Dim frames = ST.GetFrames()
                Dim gbFrames = From frame As StackFrame In frames Where _
                               Not frame.GetFileName Is Nothing And _
                               Not frame.GetMethod Is Nothing Select frame
                sf = gbFrames.LastOrDefault
#Else
                sf = (From frame As StackFrame In ST.GetFrames() _
                         Where Not frame.GetFileName Is Nothing And _
                               Not frame.GetMethod Is Nothing _
                           Select frame).LastOrDefault
#End If
            End If
            If sf Is Nothing Then
                trace = CType(ST.FrameCount - 1, Integer)

                If trace = -1 Then
                    lvNumberError = 0
                    lvMethod = "NA"
                    lvFileName = "NA"
                    lvMessage = ex.Message()
                Else
                    lvNumberError = ST.GetFrame(trace).GetFileLineNumber()
                    lvMethod = ST.GetFrame(trace).GetMethod().Name
                    lvFileName = ST.GetFrame(trace).GetFileName()
                    lvMessage = ex.Message()
                End If
            Else
                lvNumberError = sf.GetFileLineNumber()
                lvMethod = sf.GetMethod().Name
                lvFileName = sf.GetFileName()
                lvMessage = ex.Message()
            End If

            pMessage = "Message error: " & lvMessage & vbCrLf & "Error on method: " & lvMethod & vbCrLf & "Error on line: " & CType(lvNumberError, String)

            CatchOperations = pMessage
        Catch lo As Exception
            ' If the formatting itself fails, the formatting exception's message is stored in
            ' gcMessage and also returned.
            gcMessage = lo.Message()
            CatchOperations = gcMessage
        End Try

    End Function
    ''' <summary>
    ''' Closes the shared connection unless it is already Closed, then disposes it. gConnection
    ''' keeps referencing the disposed object, so the Connection property hands back this instance
    ''' rather than building a new one. A Nothing gConnection throws inside the Try and yields False
    ''' with the message in gcMessage.
    ''' </summary>
    Public Function LD_Disconnect() As Boolean
        Try
            If gConnection.State <> ConnectionState.Closed Then
                gConnection.Close()
            End If
            gConnection.Dispose()
            Return True
        Catch ex As Exception
            gcMessage = ex.Message
            Return False
        End Try
    End Function
#End Region

#Region "Method returns Datatable and Message"
    ''' <summary>
    ''' Runs p_SQL as a query on the shared connection and returns the rows with a success flag. A
    ''' connection that is not Open returns an empty table with True, so Item2 alone does not show
    ''' that the query ran. An exception returns False with the message in gcMessage. On success
    ''' with 3 rows, gcMessage reads "Number of record found: 3".
    ''' </summary>
    Public Function LD_DataTable(ByVal p_SQL As String) As Tuple(Of DataTable, Boolean)
        Dim lvDataTable As New DataTable
        Dim lOracleDataAdapter As OracleDataAdapter = Nothing
        Try
            If gConnection.State = ConnectionState.Open Then
                ' The adapter runs on the already open gConnection. Because Fill finds the
                ' connection open, it leaves it open afterwards.
                lOracleDataAdapter = New OracleDataAdapter(p_SQL, gConnection) 'Set the command object
                lOracleDataAdapter.Fill(lvDataTable)
                gcMessage = "Number of record found: " & lvDataTable.Rows.Count.ToString
                Return Tuple.Create(lvDataTable, True)
            Else
                Return Tuple.Create(lvDataTable, True)
            End If
        Catch ex As Exception
            gcMessage = ex.Message()
            Return Tuple.Create(lvDataTable, False)
        Finally
            lvDataTable.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Does the same as LD_DataTable, but against the connection the caller passes instead of
    ''' gConnection, and it runs synchronously. It still writes this instance's gcMessage, so two
    ''' threads sharing one CCMConnection overwrite each other's message.
    ''' </summary>
    Public Function LD_DataTable_Async(ByVal p_SQL As String, ByVal p_oracleconnection As OracleConnection) As Tuple(Of DataTable, Boolean)
        Dim lvDataTable As New DataTable
        Dim lOracleDataAdapter As OracleDataAdapter = Nothing
        Try
            If p_oracleconnection.State = ConnectionState.Open Then
                lOracleDataAdapter = New OracleDataAdapter(p_SQL, p_oracleconnection) 'Set the command object
                lOracleDataAdapter.Fill(lvDataTable)
                gcMessage = "Number of record found: " & lvDataTable.Rows.Count.ToString
                Return Tuple.Create(lvDataTable, True)
            Else
                Return Tuple.Create(lvDataTable, True)
            End If
        Catch ex As Exception
            gcMessage = ex.Message()
            Return Tuple.Create(lvDataTable, False)
        Finally
            lvDataTable.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Variant of LD_DataTable that returns only the table. Success, a closed connection and a
    ''' failure all return a DataTable. The caller must therefore read gcMessage: it holds the
    ''' row-count text on success and the exception message on failure, and it is left unchanged
    ''' when the connection is not Open.
    ''' </summary>
    Public Function LD_DirectDataTable(ByVal p_SQL As String) As DataTable
        Dim lvDataTable As New DataTable
        Dim lOracleDataAdapter As OracleDataAdapter = Nothing
        Try
            If gConnection.State = ConnectionState.Open Then
                lOracleDataAdapter = New OracleDataAdapter(p_SQL, gConnection) 'Set the command object
                lOracleDataAdapter.Fill(lvDataTable)
                gcMessage = "Number of record found: " & lvDataTable.Rows.Count.ToString
                Return lvDataTable
            Else
                Return lvDataTable
            End If
        Catch ex As Exception
            gcMessage = ex.Message()
            Return lvDataTable
        Finally
            lvDataTable.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Runs p_SQL on a connection of its own, built from the plain username, password and data
    ''' string passed in; gConnection is neither needed nor touched. Given a connection string, the
    ''' adapter creates the OracleConnection itself, and Fill opens it for the query and closes it
    ''' afterwards. These credentials are used as given, not decrypted as in LD_Connect.
    ''' </summary>
    Public Function LD_DirectDataTable(ByVal p_SQL As String, username As String, password As String, datastring As String) As DataTable
        Dim lvDataTable As New DataTable
        Dim lOracleDataAdapter As OracleDataAdapter = Nothing
        Try
            Dim gOracleConnection As String = "Data Source=" & datastring & ";User Id=" & username & ";Password=" & password & ";"
            ' Logs the built connection string with only the password masked.
            Logger.WriteLog(LogCategory.General, "Using this parameter for connection string: " & "Data Source=" & datastring & ";User Id=" & username & ";Password=******;")
            lOracleDataAdapter = New OracleDataAdapter(p_SQL, gOracleConnection) 'Set the command object
            lOracleDataAdapter.Fill(lvDataTable)
            gcMessage = "Number of record found: " & lvDataTable.Rows.Count.ToString
            Return lvDataTable
        Catch ex As Exception
            gcMessage = ex.Message()
            Return lvDataTable
        Finally
            lvDataTable.Dispose()
        End Try

    End Function
#End Region

#Region "Methods returns dataset and message"
    ''' <summary>
    ''' Fills one DataSet from several queries. Each list item is "query|tableName"; for example,
    ''' "SELECT * FROM BANKS|Banks" fills a table named Banks. An item without '|' makes index 1
    ''' fail, which lands in the Catch and returns False. Unlike LD_DataTable, a connection that is
    ''' not Open gives False here.
    ''' </summary>
    Public Function LD_DataSet(ByVal pMultipleQuery As ArrayList) As Tuple(Of DataSet, Boolean)
        Dim lDataSet As New DataSet
        Try
            If gConnection.State = ConnectionState.Open Then
                lDataSet = New DataSet 'Set the Data Set object
                For i As Long = 0 To pMultipleQuery.Count - 1
                    Dim pColumnDatatableMap() As String = Split(pMultipleQuery.Item(i), "|")
                    ' Each pass stores a new adapter in the gOracleDataAdapter field, replacing
                    ' the previous reference. Filling with a table name already used adds rows to
                    ' that existing table rather than creating a second one.
                    gOracleDataAdapter = New OracleDataAdapter(pColumnDatatableMap(0), gConnection) 'Set the Data Adapter object 
                    gOracleDataAdapter.Fill(lDataSet, pColumnDatatableMap(1))
                Next
                ' On success gcMessage gets fixed text rather than a row count, because several
                ' tables may have been filled.
                gcMessage = "Please refer to the dataset holding the data"
                Return Tuple.Create(lDataSet, True)
            Else
                Return Tuple.Create(lDataSet, False)
            End If
        Catch ex As Exception
            gcMessage = ex.Message()
            Return Tuple.Create(lDataSet, False)
        End Try
    End Function
    ''' <summary>
    ''' the code below is to execute query to return dataset
    ''' </summary>
    ''' <param name="Query"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LD_DataSet(ByVal Query As String) As Tuple(Of DataSet, Boolean)
        ' Runs Query as text and binds one REF CURSOR output parameter for every '?' character
        ' found in the text. For example, a text holding two '?' gets two cursor outputs, both
        ' named ContentId, and Fill reads their results into the DataSet. A connection that is not
        ' Open returns an empty DataSet with False.
        Dim OraCmd As New OracleCommand

        Dim lOraDa As New OracleDataAdapter
        Dim lDataSet As New DataSet
        ' Counts characters, not placeholders: a '?' inside a string literal or comment also adds
        ' an output parameter.
        Dim NOParam As Integer = (From ls In Query Where ls = "?").Count()

        Try
            If gConnection.State = ConnectionState.Open Then
                With OraCmd
                    .CommandText = Query
                    .Connection = gConnection
                    .CommandType = CommandType.Text
                    For i As Integer = 1 To NOParam
                        Dim inputparam As OracleParameter = .Parameters.Add("ContentId", OracleDbType.RefCursor, ParameterDirection.Output)
                    Next
                End With
                lOraDa.SelectCommand = OraCmd
                lOraDa.Fill(lDataSet)
                Return Tuple.Create(lDataSet, True)
            End If
            Return Tuple.Create(lDataSet, False)
        Catch ex As Exception
            gcMessage = ex.Message()
            Return Tuple.Create(lDataSet, False)
        Finally
            If lDataSet IsNot Nothing Then
                lDataSet.Dispose()
            End If
        End Try
    End Function
#End Region

#Region "Execute Sql"
#Region "Execute Query: Insert, Update, Delete"
    ''' <summary>
    ''' Runs one non-query statement on the shared connection without starting a transaction and
    ''' returns ExecuteNonQuery's count of affected rows. -1 stands both for a connection that is
    ''' not Open and for an exception; only the exception case sets gcMessage. The full SQL text is
    ''' written to the DALcall log before anything runs.
    ''' </summary>
    Public Function LD_ExecuteQuery(ByVal pSQL As String) As Integer
        Dim lvExecResult As String = String.Empty
        Try
            Logger.WriteLog(LogCategory.DALcall, "Execute the Sql script: " & pSQL)
            ' Concatenating the enum writes its numeric value, for example 1 for Open and 0 for
            ' Closed.
            Logger.WriteLog(LogCategory.DALcall, "Connection State: " & gConnection.State)

#If Netstandard2 = True Then


            ' As in the connect methods, both compile-time branches make the same test.
            If gConnection.State = ConnectionState.Open Then
#Else
            If gConnection.State = ConnectionState.Open Then
#End If
                Dim cmd As OracleCommand = New OracleCommand(pSQL, gConnection)
                LD_ExecuteQuery = cmd.ExecuteNonQuery()
            Else
                LD_ExecuteQuery = -1
            End If
        Catch ex As Exception
            ' The exception text goes to the log as well as to gcMessage, so a -1 caused by an
            ' error can be told apart in the log from one caused by a closed connection.
            Logger.WriteLog(LogCategory.DALcall, "Exception: " & ex.Message)
            gcMessage = ex.Message()
            LD_ExecuteQuery = -1
        End Try
    End Function
    ''' <summary>
    ''' Runs a non-query on a caller-supplied connection, synchronously. Returns the affected row
    ''' count, or -1 when the connection is not Open or an exception occurs; only the exception also
    ''' sets the shared gcMessage. Unlike LD_ExecuteQuery, nothing is logged.
    ''' </summary>
    Public Function LD_ExecuteQuery_Async(ByVal pSQL As String, ByVal pOracleconnection As OracleConnection) As Integer
        Dim lvExecResult As String = String.Empty
        Try
#If Netstandard2 = True Then


            If pOracleconnection.State = ConnectionState.Open Then
#Else
            If pOracleconnection.State = ConnectionState.Open Then
#End If
                Dim cmd As OracleCommand = New OracleCommand(pSQL, pOracleconnection)
                LD_ExecuteQuery_Async = cmd.ExecuteNonQuery()
            Else
                LD_ExecuteQuery_Async = -1
            End If
        Catch ex As Exception
            gcMessage = ex.Message()
            LD_ExecuteQuery_Async = -1
        End Try
    End Function
    ''' <summary>
    ''' Executes p_SQL with one BLOB parameter named parameterName whose bytes come from the file
    ''' FileFullname, so p_SQL must contain the matching bind placeholder. A missing file binds NULL
    ''' rather than failing. Returns the affected row count, or -1 when the connection is not Open
    ''' or an exception occurs.
    ''' </summary>
    Public Function LD_ExecuteQueryBlob(ByVal p_SQL As String, ByVal parameterName As String, ByVal FileFullname As String) As Integer
        Dim lvExecResult As String = String.Empty
        Try
#If Netstandard2 = True Then


            If gConnection.State = ConnectionState.Open Then
#Else
            If gConnection.State = ConnectionState.Open Then
#End If
                Dim cmd As OracleCommand = New OracleCommand(p_SQL, gConnection)
                ' No stream is passed, so AddBlobParameters reads the file. A Nothing FileFullname
                ' would bind NULL.
                AddBlobParameters(OracleDbType.Blob, parameterName, cmd, Nothing, FileFullname)
                LD_ExecuteQueryBlob = cmd.ExecuteNonQuery()
            Else
                LD_ExecuteQueryBlob = -1
            End If
        Catch ex As Exception
            gcMessage = ex.Message()
            LD_ExecuteQueryBlob = -1
        End Try
    End Function
#End Region

#Region "Execute Scalar: Use to execute query that return only 1 value"
    ''' <summary>
    ''' Returns the first column of the first row. Nothing means one of three things: the connection
    ''' was not Open, an exception occurred (gcMessage is set), or the query returned no rows. A
    ''' NULL column value comes back as DBNull.Value.
    ''' </summary>
    Public Function LD_ExecuteScalar(ByVal pSQL As String) As Object
        Try
#If Netstandard2 = True Then


            If gConnection.State = ConnectionState.Open Then
#Else
            If gConnection.State = ConnectionState.Open Then
#End If
                Dim cmd As OracleCommand = New OracleCommand(pSQL, gConnection)
                LD_ExecuteScalar = cmd.ExecuteScalar()
            Else
                LD_ExecuteScalar = Nothing
            End If
        Catch ex As Exception
            gcMessage = ex.Message()
            LD_ExecuteScalar = Nothing
        End Try
    End Function
#End Region

#Region "Change password"
    ''' <summary>
    ''' Changes the password of the account named in gConnection's connection string and leaves the
    ''' connection open under the new password. The connection is closed first because
    ''' OpenWithNewPassword performs the open itself. Any error, such as the server rejecting the
    ''' new password, returns False with the message in gcMessage.
    ''' </summary>
    Public Function LD_ChangePassword(ByVal NewPassword As String) As Boolean
        Try
            If gConnection.State <> ConnectionState.Closed Then
                gConnection.Close()
            End If
            gConnection.OpenWithNewPassword(NewPassword)

            Return True
        Catch ex As Exception
            gcMessage = ex.Message()
            Return False
        End Try
    End Function
#End Region

#End Region
    ''' <summary>
    ''' Execute the procedure parameter depend on p_Parameter, Begin/Commit/RollBack Transaction
    ''' </summary>
    ''' <param name="p_SPName">String, Name of procedure</param>
    ''' <param name="p_Parameter">ArrayList:
    ''' <list>
    '''     <para>Index 0: ParameterName</para>
    '''     <para>Index 1: DataType: 0: Input, 1: Output</para>
    '''     <para>Index 2: Integer or String: Value 0 (Integer) or 1 (String)</para>
    '''     <para>Index 3: Value of parameter (Input: set value, Output: value = Nothing)</para>
    ''' </list>
    ''' </param>
    ''' <param name="p_CalledFrom">
    ''' Long,
    ''' <list>
    '''     <para>0: To execute declare procedure else Nothing</para>
    '''     <para>1: to execute posting procedure else Nothing</para>
    '''     <para>2: to execute general procedure else Nothing</para>
    ''' </list>
    ''' </param>
    ''' <returns>String, Message of results</returns>
    Public Function LD_ExecProcedure(ByVal p_SPName As String, ByVal p_Parameter As ArrayList, ByVal p_CalledFrom As Long) As String
        ' Calls p_SPName as a stored procedure inside one transaction on gConnection and returns a
        ' status text. Each p_Parameter entry is "name|direction|type|value", where direction "1"
        ' is output and anything else is input. Output type "0" adds a 5000-character CHAR output
        ' whose position is recorded in lvListReturn, and output type "1" adds a REF CURSOR. Input
        ' type "1" binds Decimal, "2" binds Date, anything else CHAR. Example: {"p_id|0|1|42",
        ' "p_status|1|0|"} binds 42 as a number and reads p_status afterwards.
        Dim trans As OracleTransaction
        ' Positions in p_Parameter of the CHAR outputs. They double as indexes into
        ' lCommand.Parameters, which holds only while every entry adds exactly one parameter; an
        ' output entry with a type other than "0" or "1" adds none and shifts the later indexes.
        Dim lvListReturn() As Integer = Nothing
        Dim lCommand As New OracleCommand
        Try
            Logger.WriteLog(LogCategory.DALcall, "Start to call pkg: " & Date.Now)
#If Netstandard2 = True Then


            ' When gConnection is not Open, nothing is assigned and the function returns Nothing.
            If gConnection.State = ConnectionState.Open Then
#Else
            If gConnection.State = ConnectionState.Open Then
#End If
                trans = gConnection.BeginTransaction()
                With lCommand
                    .Connection = gConnection
                    .Transaction = trans
                    .CommandText = p_SPName
                    .CommandType = CommandType.StoredProcedure
                    For i As Long = 0 To p_Parameter.Count - 1

                        'Define Parameter associated to the command object of the store procedure
                        'p_Parameter(i) = "parameter name | datatype | variable type | value"                           
                        Dim lvParameter() As String = Split(p_Parameter(i).ToString, "|", 4)

                        ' Split's limit of 4 keeps any '|' in the value part inside
                        ' lvParameter(3). An entry with fewer than three '|' leaves the array
                        ' short, so this line throws and the call ends in the Catch. Every entry
                        ' therefore needs all four fields, even outputs, though a trailing empty
                        ' value is enough.
                        Debug.Print(lvParameter(0) & "|" & lvParameter(1) & "|" & lvParameter(2) & "|" & lvParameter(3))

                        If lvParameter(1) = "1" Then 'OUTPUT VALUE PARAMETER
                            If lvParameter(2).ToString = "0" Then 'INTEGER
                                ' Grows the array by one for each CHAR output; outputs at entries
                                ' 0 and 3 give lvListReturn = {0, 3}.
                                If lvListReturn Is Nothing Then
                                    ReDim Preserve lvListReturn(0)
                                Else
                                    ReDim Preserve lvListReturn(lvListReturn.Length)
                                End If
                                lvListReturn(lvListReturn.Length - 1) = i
                                With .Parameters.Add(lvParameter(0), OracleDbType.Char, 5000)
                                    .Direction = ParameterDirection.Output
                                End With
                            ElseIf lvParameter(2).ToString = "1" Then 'STRING
                                Dim tempOutput As OracleParameter = .Parameters.Add(lvParameter(0), OracleDbType.RefCursor, ParameterDirection.Output)
                            End If
                        Else 'Input only
                            If lvParameter(2).ToString = "1" Then 'NUMBER
                                .Parameters.Add(lvParameter(0), OracleDbType.Decimal).Value = lvParameter(3)
                            ElseIf lvParameter(2).ToString = "2" Then 'DATE
                                .Parameters.Add(lvParameter(0), OracleDbType.Date).Value = lvParameter(3)
                            Else 'OTHER TYPE
                                .Parameters.Add(lvParameter(0), OracleDbType.Char).Value = lvParameter(3)
                            End If
                        End If
                    Next

                    Logger.WriteLog(LogCategory.DALcall, "Execute procedure: " & Date.Now)

                    Dim lNumberOfRowAffected As Integer
                    ' The returned count is not used; the outcome is read from the output
                    ' parameters below.
                    lNumberOfRowAffected = .ExecuteNonQuery()

                    ' 0 is declare, 1 is posting and 2 is general. Posting commits on OK, 99 and 97
                    ' (the client's procedures' work), VL, FL, OE or an ER code other than 20001, and
                    ' rolls back otherwise.
                    If p_CalledFrom = 0 Then 'called in declare transaction
                        ' Declare mode. With no CHAR outputs it commits and answers "OK".
                        ' Otherwise it commits and joins every CHAR output value with no
                        ' separator, so "12345" and "OK" give "12345OK".
                        If lvListReturn Is Nothing Then
                            trans.Commit()
                            LD_ExecProcedure = "OK"
                        Else ' pkg will return batch id (i.e. Cb_Call_Analytic)
                            Dim lvResult As String = String.Empty
                            For i As Integer = 0 To lvListReturn.Length - 1
                                trans.Commit()
                                lvResult &= .Parameters(lvListReturn(i)).Value.ToString()
                            Next
                            Logger.WriteLog(LogCategory.DALcall, "Execute procedure: " & lvResult)
                            LD_ExecProcedure = lvResult
                        End If
                    ElseIf p_CalledFrom = 1 Then 'called in posting transaction
                        If lvListReturn IsNot Nothing Then
                            ' Only the first CHAR output decides the posting outcome; further
                            ' outputs are ignored in this branch. The prefix tests need at least 2
                            ' characters, and the ER test below needs 7.
                            If .Parameters(lvListReturn(0)).Value.ToString().Substring(0, 2) = "OK" Or _
                                .Parameters(lvListReturn(0)).Value.ToString().Substring(0, 2) = "99" Or _
                                .Parameters(lvListReturn(0)).Value.ToString().Substring(0, 2) = "97" Or _
                                .Parameters(lvListReturn(0)).Value.ToString().Substring(0, 2) = "VL" Or _
                                .Parameters(lvListReturn(0)).Value.ToString().Substring(0, 2) = "FL" Or _
                                .Parameters(lvListReturn(0)).Value.ToString().Substring(0, 2) = "OE" Then

                                trans.Commit()
                                LD_ExecProcedure = .Parameters(lvListReturn(0)).Value.ToString()
                            ElseIf .Parameters(lvListReturn(0)).Value.ToString().Substring(0, 2) = "ER" Then
                                ' Characters 3 to 7 hold the error number. "ER20001 limit
                                ' exceeded" yields "20001" and rolls back, while "ER01400 ..."
                                ' yields "01400" and commits. In both cases the status text is
                                ' returned unchanged.
                                If .Parameters(lvListReturn(0)).Value.ToString().Substring(2, 5) <> "20001" Then
                                    trans.Commit()
                                    LD_ExecProcedure = .Parameters(lvListReturn(0)).Value.ToString()
                                Else
                                    trans.Rollback()
                                    LD_ExecProcedure = .Parameters(lvListReturn(0)).Value.ToString()
                                End If
                            Else
                                trans.Rollback()
                                LD_ExecProcedure = .Parameters(lvListReturn(0)).Value.ToString()
                            End If
                        Else ' pkg will return batch id (i.e. Cb_Call_Analytic)
                            Dim lvResult As String = String.Empty
                            Dim lvSuccess As Boolean = False
                            ' In this loop lvSuccess lets only the first status examined choose
                            ' between Commit and Rollback. Later statuses only add their text to
                            ' lvResult, whatever their prefix.
                            For i As Integer = 0 To lvListReturn.Length - 1
                                'the code below is to check the posting procedure result
                                'if "OK", "VL", "OE or FL" Commit transaction else Rollback transaction
                                If .Parameters(lvListReturn(i)).Value.ToString().Substring(0, 2) = "OK" Or _
                                    .Parameters(lvListReturn(i)).Value.ToString().Substring(0, 2) = "VL" Or _
                                    .Parameters(lvListReturn(i)).Value.ToString().Substring(0, 2) = "FL" Or _
                                    .Parameters(lvListReturn(i)).Value.ToString().Substring(0, 2) = "OE" Then
                                    If Not lvSuccess Then
                                        trans.Commit()
                                        lvSuccess = True
                                    End If
                                    lvResult &= .Parameters(lvListReturn(i)).Value.ToString()

                                    Logger.WriteLog(LogCategory.DALcall, "<Condition 1.1: Commit transaction>" & lvResult)
                                    'only commit the one with 20001 error, ignore other error
                                ElseIf .Parameters(lvListReturn(i)).Value.ToString().Substring(0, 2) = "ER" Then
                                    If .Parameters(lvListReturn(i)).Value.ToString().Substring(2, 5) <> "20001" Then
                                        If Not lvSuccess Then
                                            trans.Commit()
                                            lvSuccess = True
                                        End If
                                        lvResult &= .Parameters(lvListReturn(i)).Value.ToString()
                                    Else
                                        If Not lvSuccess Then
                                            trans.Rollback()
                                            lvSuccess = True
                                        End If
                                        lvResult &= .Parameters(lvListReturn(i)).Value.ToString()
                                    End If
                                Else
                                    If Not lvSuccess Then
                                        lvSuccess = True
                                        trans.Rollback()

                                    End If
                                    ' Statuses that match no known prefix are trimmed and followed
                                    ' by '|', while matched ones are appended as they are.
                                    lvResult &= .Parameters(lvListReturn(i)).Value.ToString().Trim & "|"
                                End If
                            Next
                            Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & lvResult)
                            If lvResult.Length > 0 Then
                                ' Drops the last character of the combined text. That is the
                                ' trailing '|' when the last status took the unmatched path; for
                                ' example, "XX1|XX2|" becomes "XX1|XX2".
                                lvResult = lvResult.Substring(0, lvResult.Length - 1)
                            End If
                            ' Procedure names containing Eft_Outbound get the combined statuses
                            ' back untranslated, as do results carrying the BCV start phrase or
                            ' "lBlkId". Every other result passes through the ErrorList steps.
                            If p_SPName.Contains("Eft_Outbound") Then
                                LD_ExecProcedure = lvResult
                            Else
                                ' Contains gives a Boolean that is turned into "TRUE" or "FALSE"
                                ' and converted back for the If, so the branch runs exactly when
                                ' the phrase is present.
                                If lvResult.Contains("1 BCV Processing Started!").ToString().ToUpper() Then
                                    Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & lvResult)
                                    LD_ExecProcedure = lvResult
                                Else
                                    If lvResult.Contains("lBlkId") Then
                                        Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & lvResult)
                                        LD_ExecProcedure = lvResult
                                    Else
                                        ' Each check below works on the text the previous one
                                        ' left. Example: "ORA-01017 ..." without OK becomes
                                        ' "Invalid Username and/or Password." on the first call.
                                        ' That text contains none of "IS", "ORA" or the later
                                        ' markers, so it is returned as is.
                                        If Not lvResult.Contains("OK") Then
                                            Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & lvResult)
                                            lvResult = ErrorList(lvResult)
                                        End If

                                        If lvResult.Contains("IS") Or lvResult.Contains("ORA") Then
                                            Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & lvResult)
                                            lvResult = ErrorList(lvResult)
                                        End If

                                        'exclusively data is already exist
                                        If lvResult.Contains("Data already exists") Then
                                            lvResult = "Data already exists"
                                            Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & lvResult)
                                            lvResult = ErrorList(lvResult)
                                        End If


                                        ' Text still holding a PC010 marker goes through ErrorList
                                        ' once more.
                                        If lvResult.Contains("PC010") Then
                                            Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & lvResult)
                                            lvResult = ErrorList(lvResult)
                                        End If
                                        Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & lvResult)
                                        LD_ExecProcedure = lvResult
                                    End If
                                End If
                            End If
                        End If
                    ElseIf p_CalledFrom = 2 Then ' for general procedure
                        ' General mode reads Parameters(0), not lvListReturn, so the first entry
                        ' of p_Parameter must be the status output. The prefix test ignores case,
                        ' so "ok" and "Ok" also commit.
                        If .Parameters(0).Value.ToString().Substring(0, 2).ToUpper = "OK" Then
                            trans.Commit()
                            LD_ExecProcedure = .Parameters(0).Value.ToString()
                        Else
                            trans.Rollback()
                            LD_ExecProcedure = .Parameters(0).Value.ToString()
                        End If
                    Else 'undefine
                        ' Any other mode returns this text without calling Commit or Rollback, so
                        ' the transaction begun above stays pending on gConnection.
                        LD_ExecProcedure = "Undefined procedure call"
                    End If
                End With
            End If

        Catch ex As Exception
            ' Any exception, including a status shorter than the Substring calls need, rolls back
            ' and returns a message instead of throwing. PC010 and PCS014 in the exception text
            ' get fixed wording.
            trans.Rollback()
            gcMessage = ex.Message
            Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & gcMessage)
            If gcMessage.Contains("PC010") Then
                gcMessage = "Data is already exists in the database"
            ElseIf gcMessage.Contains("PCS014") Then
                gcMessage = "Rule name already exists."
            Else
                gcMessage = "User generated message - Custom Error"
                gcMessage = gcMessage.Substring(1)
            End If
            LD_ExecProcedure = gcMessage

        Finally

        End Try
    End Function

    ''' <summary>
    ''' Maps a status or error text to a user message by the first marker found, in the order
    ''' tested, using case-sensitive Contains. Order matters: any text holding uppercase "IS"
    ''' becomes "Procedure file not Found." even if it also carries an ORA code, and "OE" anywhere
    ''' gives the OE10 bank-account message. Example: "ORA-00001: unique constraint violated" gives
    ''' "Unique constraint violated.".
    ''' </summary>
    Public Function ErrorList(ByVal laOdbcerror As String) As String
        Dim lcOCIerror As String = laOdbcerror
        Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & lcOCIerror)
        Try
            If lcOCIerror.Contains("IS") Then
                lcOCIerror = "Procedure file not Found."

            ElseIf lcOCIerror.Contains("OCI-22056") Then 'format input value
                lcOCIerror = "Invalid Format, No missing values allowed."

            ElseIf lcOCIerror.Contains("ORA-00001") Then
                lcOCIerror = "Unique constraint violated."

            ElseIf lcOCIerror.Contains("ORA-01017") Then
                lcOCIerror = "Invalid Username and/or Password."

            ElseIf lcOCIerror.Contains("ORA-00924") Then
                lcOCIerror = "Missing Input value."

            ElseIf lcOCIerror.Contains("ORA-00932") Then 'format input value
                lcOCIerror = "DateFrom must be lower than DateTo."

            ElseIf lcOCIerror.Contains("ORA-00907") Then
                lcOCIerror = "Input value format must be (0000000)."

            ElseIf lcOCIerror.Contains("ORA-01861") Then
                lcOCIerror = "Input value format must be (DD-MMM-YYYY)."

            ElseIf lcOCIerror.Contains("ORA-02291") Then 'format input value
                lcOCIerror = "No data found in Database."

            ElseIf lcOCIerror.Contains("OE") Then
                lcOCIerror = "OE10: Existing cash bank already use the Bank account no."

            ElseIf lcOCIerror.Contains("No status change") Then
                lcOCIerror = "No status change"
            ElseIf lcOCIerror.Contains("PC010") Then
                lcOCIerror = "Data Already exists in database."
            ElseIf lcOCIerror.Contains("PCS014") Then
                lcOCIerror = "Rule name already exists."
            ElseIf lcOCIerror.Contains("Data already exists") Then
                lcOCIerror = "Data Already exists in database."
            Else
                lcOCIerror = "User generated message - Custom Error"
                lcOCIerror = lcOCIerror.Substring(1)
            End If

            ErrorList = lcOCIerror
        Catch ex As Exception
            ' An exception while mapping returns that exception's message instead of a mapped one.
            ErrorList = ex.Message
        End Try

    End Function

#Region "Execute Procedure"

    

    ''' <summary>
    ''' Uses the same parameter format, transaction handling and modes as LD_ExecProcedure, but on
    ''' the connection the caller passes, and it runs synchronously. Only the post-processing of the
    ''' posting mode differs. When p_oracleconnection is not Open, nothing is assigned and the
    ''' function returns Nothing.
    ''' </summary>
    Public Function LD_ExecProcedureAsync_new(ByVal p_SPName As String, ByVal p_Parameter As ArrayList, ByVal p_CalledFrom As Long, ByVal p_oracleconnection As OracleConnection) As String
        Dim trans As OracleTransaction
        Dim lvListReturn() As Integer = Nothing
        Dim lCommand As New OracleCommand
        Try
#If Netstandard2 = True Then


            If p_oracleconnection.State = ConnectionState.Open Then
#Else
            If p_oracleconnection.State = ConnectionState.Open Then
#End If
                trans = p_oracleconnection.BeginTransaction()
                With lCommand
                    .Connection = p_oracleconnection
                    .Transaction = trans
                    .CommandText = p_SPName
                    .CommandType = CommandType.StoredProcedure
                    For i As Long = 0 To p_Parameter.Count - 1

                        'Define Parameter associated to the command object of the store procedure
                        'p_Parameter(i) = "parameter name | datatype | variable type | value"                           
                        Dim lvParameter() As String = Split(p_Parameter(i).ToString, "|", 4)

                        Debug.Print(lvParameter(0) & "|" & lvParameter(1) & "|" & lvParameter(2) & "|" & lvParameter(3))

                        If lvParameter(1) = "1" Then 'OUTPUT VALUE PARAMETER
                            If lvParameter(2).ToString = "0" Then 'INTEGER
                                If lvListReturn Is Nothing Then
                                    ReDim Preserve lvListReturn(0)
                                Else
                                    ReDim Preserve lvListReturn(lvListReturn.Length)
                                End If
                                lvListReturn(lvListReturn.Length - 1) = i
                                With .Parameters.Add(lvParameter(0), OracleDbType.Char, 5000)
                                    .Direction = ParameterDirection.Output
                                End With
                            ElseIf lvParameter(2).ToString = "1" Then 'STRING
                                Dim tempOutput As OracleParameter = .Parameters.Add(lvParameter(0), OracleDbType.RefCursor, ParameterDirection.Output)
                            End If
                        Else 'Input only
                            If lvParameter(2).ToString = "1" Then 'NUMBER
                                .Parameters.Add(lvParameter(0), OracleDbType.Decimal).Value = lvParameter(3)
                            ElseIf lvParameter(2).ToString = "2" Then 'DATE
                                .Parameters.Add(lvParameter(0), OracleDbType.Date).Value = lvParameter(3)
                            Else 'OTHER TYPE
                                .Parameters.Add(lvParameter(0), OracleDbType.Char).Value = lvParameter(3)
                            End If
                        End If
                    Next

                    Dim lNumberOfRowAffected As Integer
                    lNumberOfRowAffected = .ExecuteNonQuery()

                    ' Reads the first CHAR output right after execution, before the mode is
                    ' checked. Every call therefore needs at least one output entry of type "0";
                    ' without one, lvListReturn is Nothing and the call ends in the Catch, which
                    ' rolls back.
                    Logger.WriteLog(LogCategory.DALcall, "execute result: " & .Parameters(lvListReturn(0)).Value.ToString())

                    If p_CalledFrom = 0 Then 'called in declare transaction
                        If lvListReturn Is Nothing Then
                            trans.Commit()
                            LD_ExecProcedureAsync_new = "OK"
                        Else ' pkg will return batch id (i.e. Cb_Call_Analytic)
                            ' Joins every CHAR output in declaration order; "555" followed by "OK"
                            ' gives "555OK".
                            Dim lvResult As String = String.Empty
                            For i As Integer = 0 To lvListReturn.Length - 1
                                trans.Commit()
                                lvResult &= .Parameters(lvListReturn(i)).Value.ToString()
                            Next
                            LD_ExecProcedureAsync_new = lvResult
                        End If
                    ElseIf p_CalledFrom = 1 Then 'called in posting transaction
                        If lvListReturn Is Nothing Then
                            If .Parameters(lvListReturn(0)).Value.ToString().Substring(0, 2) = "OK" Or _
                                .Parameters(lvListReturn(0)).Value.ToString().Substring(0, 2) = "VL" Or _
                                .Parameters(lvListReturn(0)).Value.ToString().Substring(0, 2) = "FL" Or _
                                .Parameters(lvListReturn(0)).Value.ToString().Substring(0, 2) = "OE" Then
                                trans.Commit()
                                LD_ExecProcedureAsync_new = .Parameters(lvListReturn(0)).Value.ToString()
                            ElseIf .Parameters(lvListReturn(0)).Value.ToString().Substring(0, 2) = "ER" Then
                                If .Parameters(lvListReturn(0)).Value.ToString().Substring(2, 5) <> "20001" Then
                                    trans.Commit()
                                    LD_ExecProcedureAsync_new = .Parameters(lvListReturn(0)).Value.ToString()
                                Else
                                    trans.Rollback()
                                    LD_ExecProcedureAsync_new = .Parameters(lvListReturn(0)).Value.ToString()
                                End If
                            Else
                                Logger.WriteLog(LogCategory.DALcall, "Rollback here")
                                trans.Rollback()
                                LD_ExecProcedureAsync_new = .Parameters(lvListReturn(0)).Value.ToString()
                            End If
                        Else ' pkg will return batch id (i.e. Cb_Call_Analytic)
                            Dim lvResult As String = String.Empty
                            Dim lvSuccess As Boolean = False
                            ' As in LD_ExecProcedure, the first status decides Commit or Rollback
                            ' through lvSuccess, and later statuses only add text.
                            For i As Integer = 0 To lvListReturn.Length - 1
                                'the code below is to check the posting procedure result
                                'if "OK", "VL", "OE or FL" Commit transaction else Rollback transaction
                                If .Parameters(lvListReturn(i)).Value.ToString().Substring(0, 2) = "OK" Or _
                                    .Parameters(lvListReturn(i)).Value.ToString().Substring(0, 2) = "VL" Or _
                                    .Parameters(lvListReturn(i)).Value.ToString().Substring(0, 2) = "FL" Or _
                                    .Parameters(lvListReturn(i)).Value.ToString().Substring(0, 2) = "OE" Then
                                    If Not lvSuccess Then
                                        trans.Commit()
                                        lvSuccess = True
                                    End If
                                    lvResult &= .Parameters(lvListReturn(i)).Value.ToString()
                                    'only commit the one with 20001 error, ignore other error
                                ElseIf .Parameters(lvListReturn(i)).Value.ToString().Substring(0, 2) = "ER" Then
                                    If .Parameters(lvListReturn(i)).Value.ToString().Substring(2, 5) <> "20001" Then
                                        If Not lvSuccess Then
                                            trans.Commit()
                                            lvSuccess = True
                                        End If
                                        lvResult &= .Parameters(lvListReturn(i)).Value.ToString()
                                    Else
                                        If Not lvSuccess Then
                                            trans.Rollback()
                                            lvSuccess = True
                                        End If
                                        lvResult &= .Parameters(lvListReturn(i)).Value.ToString()
                                    End If
                                Else
                                    If Not lvSuccess Then
                                        lvSuccess = True
                                        trans.Rollback()
                                    End If
                                    lvResult &= .Parameters(lvListReturn(i)).Value.ToString().Trim & "|"
                                End If
                            Next
                            Logger.WriteLog(LogCategory.DALcall, "Result of pkg: " & lvResult)
                            If lvResult.Length > 0 Then
                                lvResult = lvResult.Substring(0, lvResult.Length - 1)
                            End If
                            ' A result carrying "[lBlkId:" is returned untranslated, with the
                            ' first CHAR output's value appended once more after it.
                            If lvResult.Contains("[lBlkId:") Then
                                lvResult &= .Parameters(lvListReturn(0)).Value.ToString()
                                LD_ExecProcedureAsync_new = lvResult
                            Else
                                ' The first translation returns at once, so a result without "OK"
                                ' is never checked for "IS", "ORA" or the exists phrase in this
                                ' method.
                                If Not lvResult.Contains("OK") Then
                                    lvResult = ErrorList(lvResult)
                                    LD_ExecProcedureAsync_new = lvResult
                                    Exit Function
                                End If
                                If lvResult.Contains("IS") Or lvResult.Contains("ORA") Then
                                    lvResult = ErrorList(lvResult)
                                    LD_ExecProcedureAsync_new = lvResult
                                    Exit Function
                                End If
                                'exclusively data is already exist
                                If lvResult.Contains("Data already exists") Then
                                    lvResult = "Data already exists"
                                    Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & lvResult)
                                    lvResult = ErrorList(lvResult)
                                End If
                                Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & lvResult)
                                LD_ExecProcedureAsync_new = lvResult
                            End If
                        End If
                    ElseIf p_CalledFrom = 2 Then ' for general procedure
                        ' General mode requires Parameters(0) to be the status output. A
                        ' case-insensitive "OK" prefix commits; anything else rolls back.
                        If .Parameters(0).Value.ToString().Substring(0, 2).ToUpper = "OK" Then
                            trans.Commit()
                            LD_ExecProcedureAsync_new = .Parameters(0).Value.ToString()
                        Else
                            trans.Rollback()
                            LD_ExecProcedureAsync_new = .Parameters(0).Value.ToString()
                        End If
                    Else 'undefine
                        LD_ExecProcedureAsync_new = "Undefined procedure call"
                    End If
                End With
            End If

        Catch ex As Exception
            gcMessage = ex.Message
            ' Any failure rolls back the transaction, and the message mapping matches
            ' LD_ExecProcedure's.
            trans.Rollback()
            Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & gcMessage)
            If gcMessage.Contains("PC010") Then
                gcMessage = "Data is already exists in the database"
            ElseIf gcMessage.Contains("PCS014") Then
                gcMessage = "Rule name already exists."
            Else
                gcMessage = "User generated message - Custom Error"
                gcMessage = gcMessage.Substring(1)
            End If
            LD_ExecProcedureAsync_new = gcMessage
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Execute the procedure parameter depend on p_Parameter, Begin/Commit/RollBack Transaction, and return cursor
    ''' </summary>
    ''' <param name="p_SPName">String, Name of procedure</param>
    ''' <param name="p_Parameter">ArrayList:
    ''' <list>
    '''     <para>Index 0: ParameterName</para>
    '''     <para>Index 1: DataType: 0: Input, 1: Output</para>
    '''     <para>Index 2: Integer or String: Value 0 (Integer) or 1 (String)</para>
    '''     <para>Index 3: Value of parameter (Input: set value, Output: value = Nothing)</para>
    ''' </list>
    ''' </param>
    ''' <param name="p_CalledFrom">
    ''' Long,
    ''' <list>
    '''     <para>0: To execute declare procedure else Nothing</para>
    '''     <para>1: to execute posting procedure else Nothing</para>
    '''     <para>2: to execute general procedure else Nothing</para>
    ''' </list>
    ''' </param>
    ''' <param name="p_TempTables">ArrayList, Holding temp table info</param>
    ''' <returns>Tuple(DataSet, Boolean): [1]DataSet, [2]Boolean</returns>
    Public Function LD_ExecProcedureTemp(ByVal p_SPName As String, _
                                         ByVal p_Parameter As ArrayList, _
                                         ByVal p_CalledFrom As Long, _
                                         ByVal p_TempTables As ArrayList, _
                                         ByRef gcMSG As String) As Tuple(Of DataSet, Boolean)

        ' Runs a stored procedure in a transaction on gConnection and, when the outcome allows,
        ' reads temp-table queries into a DataSet. The status text is returned through gcMSG and
        ' also kept in gcMessage. p_Parameter entries use the "name|direction|type|value" form,
        ' and p_TempTables entries are "query|tableName", for example "SELECT * FROM
        ' TMP_POST|Post". Mode 0 reads the tables without checking any status, 1 is posting, 2 is
        ' general, and 3 reads the cursors the procedure returns. When gConnection is not Open,
        ' the function returns Nothing rather than a tuple.
        Dim trans As OracleTransaction = Nothing
        Dim lCommand As New OracleCommand
        Dim lDataAdapter As OracleDataAdapter = Nothing
        Dim lDataSet As New DataSet
        Try
            Logger.WriteLog(LogCategory.DALcall, "execute procedure: " & p_SPName)
            If gConnection.State = ConnectionState.Open Then
                trans = gConnection.BeginTransaction()
                With lCommand 'Set the command object of the store procedure
                    .Connection = gConnection
                    .Transaction = trans
                    .CommandText = p_SPName
                    .CommandType = CommandType.StoredProcedure
                    For i As Long = 0 To p_Parameter.Count - 1

                        'Define Parameter associated to the command object of the store procedure
                        'p_Parameter(i) = "parameter name | datatype | variable type | value"                           
                        Dim lvParameter() As String = Split(p_Parameter.Item(i).ToString, "|", 4)
                        ' Split keeps any '|' inside the value, but every entry still needs four
                        ' fields or this line throws into the Catch.
                        Debug.Print(lvParameter(0) & "|" & lvParameter(1) & "|" & lvParameter(2) & "|" & lvParameter(3))

                        Logger.WriteLog(LogCategory.DALcall, "Index of par at: " & i)
                        Logger.WriteLog(LogCategory.DALcall, lvParameter(0))
                        Logger.WriteLog(LogCategory.DALcall, lvParameter(1))
                        Logger.WriteLog(LogCategory.DALcall, lvParameter(2))
                        Logger.WriteLog(LogCategory.DALcall, lvParameter(3))

                        ' These fields are compared with numbers, so VB converts the text to a
                        ' number. "1" and " 1" both match, while a non-numeric field throws
                        ' InvalidCastException and ends in the Catch.
                        If lvParameter(1) = 1 Then 'OUTPUT VALUE PARAMETER
                            If lvParameter(2).ToString = 0 Then 'INTEGER
                                ' Output type 0 is a 5000-character VARCHAR2 here rather than
                                ' CHAR.
                                .Parameters.Add(lvParameter(0), OracleDbType.Varchar2, 5000).Direction = ParameterDirection.Output
                            ElseIf lvParameter(2).ToString = 1 Then 'STRING
                                Dim tempOutput As OracleParameter = .Parameters.Add(lvParameter(0), OracleDbType.RefCursor, ParameterDirection.Output)
                            End If
                        Else 'Input only
                            ' Input type 1 binds VARCHAR2 rather than Decimal, so only type 2
                            ' changes the bound type for inputs.
                            If lvParameter(2).ToString = 1 Then 'STRING
                                .Parameters.Add(lvParameter(0), OracleDbType.Varchar2).Value = lvParameter(3)
                            ElseIf lvParameter(2).ToString = 2 Then 'DATE
                                .Parameters.Add(lvParameter(0), OracleDbType.Date).Value = lvParameter(3)
                            Else 'OTHER TYPE
                                .Parameters.Add(lvParameter(0), OracleDbType.Varchar2).Value = lvParameter(3)
                            End If
                        End If

                        ' Logs the number of parameter entries on every pass, not a value returned
                        ' by the database.
                        Logger.WriteLog(LogCategory.DALcall, "Batch id is: " & CType(p_Parameter.Count, String))
                    Next

                    'execute the declare procedure and store to the datatable, datarow
                    Dim lNumberOfRowAffected As Integer = .ExecuteNonQuery() 'tran id

                    ' Mode 0 commits only after the temp-table queries have run. The queries use
                    ' the same connection, so they read the procedure's work while it is still
                    ' uncommitted in this session.
                    If p_CalledFrom = 0 Then 'main transaction (call as needed)
                        gcMessage = "Prepare data posting completed."
                        gcMSG = "Prepare data posting completed."

                        Dim lsTableInfo() As String 'Holding temp table name
                        For i As Integer = 0 To p_TempTables.Count - 1
                            lsTableInfo = Split(CType(p_TempTables(i), String), "|")

                            gOracleDataAdapter = New OracleDataAdapter(lsTableInfo(0), gConnection) 'Set the Data Adapter object
                            gOracleDataAdapter.Fill(lDataSet, lsTableInfo(1))
                        Next


                        trans.Commit()

                        Return Tuple.Create(lDataSet, True)
                    ElseIf p_CalledFrom = 1 Then 'posting transaction

                        ' In modes 1 to 3 the first parameter in p_Parameter must be the status
                        ' output. A status shorter than two characters throws and goes to the
                        ' Catch. The client's procedures answer 99, 97, 96 or 95 on success, on
                        ' which its HO path commits and reads the tables too.
                        If .Parameters(0).Value.ToString().Substring(0, 2) = "OK" Or _
                            .Parameters(0).Value.ToString().Substring(0, 2) = "99" Or _
                            .Parameters(0).Value.ToString().Substring(0, 2) = "97" Or _
                            .Parameters(0).Value.ToString().Substring(0, 2) = "96" Or _
                            .Parameters(0).Value.ToString().Substring(0, 2) = "95" Or _
                            .Parameters(0).Value.ToString().Substring(0, 2) = "VL" Or _
                            .Parameters(0).Value.ToString().Substring(0, 2) = "FL" Or _
                            .Parameters(0).Value.ToString().Substring(0, 2) = "OE" Then

                            'pkg will return batch id (i.e. Cb_Call_Analytic)
                            trans.Commit()
                            ' In this success branch gcMessage and gcMSG both keep the raw status.
                            ' Only the ER and failure branches below translate gcMSG through
                            ' ErrorList, while gcMessage keeps the raw text.
                            gcMessage = .Parameters(0).Value.ToString()
                            gcMSG = .Parameters(0).Value.ToString()

                            Dim lsTableInfo() As String 'Holding temp table name
                            For i As Integer = 0 To p_TempTables.Count - 1
                                lsTableInfo = Split(CType(p_TempTables(i), String), "|")

                                gOracleDataAdapter = New OracleDataAdapter(lsTableInfo(0), gConnection) 'Set the Data Adapter object
                                gOracleDataAdapter.Fill(lDataSet, lsTableInfo(1))
                            Next
                            Logger.WriteLog(LogCategory.DALcall, "Return IF part")
                            Logger.WriteLog(LogCategory.DALcall, "Response: " & gcMessage)
                            Logger.WriteLog(LogCategory.DALcall, "Response: " & gcMSG)

                            ' Only this branch disposes the transaction object before returning.
                            trans.Dispose()
                            Return Tuple.Create(lDataSet, True)
                        ElseIf .Parameters(0).Value.ToString().Substring(0, 2) = "ER" Then
                            ' An ER status other than 20001 still commits and returns the tables
                            ' with True, so Item2 is True while gcMSG carries a translated error
                            ' text. ER20001 rolls back and returns no DataSet.
                            If .Parameters(0).Value.ToString().Substring(2, 5) <> "20001" Then
                                trans.Commit()
                                gcMessage = .Parameters(0).Value.ToString()
                                gcMSG = .Parameters(0).Value.ToString()

                                Dim lsTableInfo() As String 'Holding temp table name
                                For i As Integer = 0 To p_TempTables.Count - 1
                                    lsTableInfo = Split(CType(p_TempTables(i), String), "|")

                                    gOracleDataAdapter = New OracleDataAdapter(lsTableInfo(0), gConnection) 'Set the Data Adapter object
                                    gOracleDataAdapter.Fill(lDataSet, lsTableInfo(1))
                                Next


                                ' Applies the same translation chain as LD_ExecProcedure. Non-OK
                                ' text goes through ErrorList, text still containing "IS" or "ORA"
                                ' goes through again, and any mention of the exists phrase ends as
                                ' "Data Already exists in database.".
                                If Not gcMSG.Contains("OK") Then
                                    gcMSG = ErrorList(gcMSG)
                                End If
                                If gcMSG.Contains("IS") Or gcMSG.Contains("ORA") Then
                                    gcMSG = ErrorList(gcMSG)
                                End If
                                'exclusively data is already exist
                                If gcMSG.Contains("Data already exists") Then
                                    gcMSG = "Data already exists"
                                    Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & gcMSG)
                                    gcMSG = ErrorList(gcMSG)
                                End If
                                Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & gcMSG)
                                Return Tuple.Create(lDataSet, True)
                            Else
                                trans.Rollback()
                                gcMessage = .Parameters(0).Value.ToString()
                                gcMSG = .Parameters(0).Value.ToString()
                                ' The rolled-back ER20001 status is translated the same way before
                                ' (Nothing, False) is returned.
                                If Not gcMSG.Contains("OK") Then
                                    gcMSG = ErrorList(gcMSG)
                                End If
                                If gcMSG.Contains("IS") Or gcMSG.Contains("ORA") Then
                                    gcMSG = ErrorList(gcMSG)
                                End If
                                'exclusively data is already exist
                                If gcMSG.Contains("Data already exists") Then
                                    gcMSG = "Data already exists"
                                    Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & gcMSG)
                                    gcMSG = ErrorList(gcMSG)
                                End If
                                Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & gcMSG)
                                Return Tuple.Create(CType(Nothing, DataSet), False)
                            End If
                        Else
                            ' Any other prefix rolls back and returns (Nothing, False) with the
                            ' translated status in gcMSG.
                            Logger.WriteLog(LogCategory.DALcall, "Rollback here")
                            trans.Rollback()
                            gcMessage = .Parameters(0).Value.ToString()
                            gcMSG = .Parameters(0).Value.ToString()
                            If Not gcMSG.Contains("OK") Then
                                gcMSG = ErrorList(gcMSG)
                            End If
                            If gcMSG.Contains("IS") Or gcMSG.Contains("ORA") Then
                                gcMSG = ErrorList(gcMSG)
                            End If
                            'exclusively data is already exist
                            If gcMSG.Contains("Data already exists") Then
                                gcMSG = "Data already exists"
                                Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & gcMSG)
                                gcMSG = ErrorList(gcMSG)
                            End If
                            Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & gcMSG)

                            Return Tuple.Create(CType(Nothing, DataSet), False)
                        End If

                    ElseIf p_CalledFrom = 2 Then  ' for general procedure

                        ' General mode checks Parameters(0) case-insensitively. On OK it commits
                        ' first and then reads the temp tables; on anything else it rolls back and
                        ' returns the raw, untranslated status.
                        If .Parameters(0).Value.ToString().Substring(0, 2).ToUpper = "OK" Then
                            trans.Commit()
                            gcMessage = .Parameters(0).Value.ToString()
                            gcMSG = .Parameters(0).Value.ToString()

                            Dim lsTableInfo() As String 'Holding temp table name
                            For i As Integer = 0 To p_TempTables.Count - 1
                                lsTableInfo = Split(CType(p_TempTables(i), String), "|")

                                gOracleDataAdapter = New OracleDataAdapter(lsTableInfo(0), gConnection) 'Set the Data Adapter object
                                gOracleDataAdapter.Fill(lDataSet, lsTableInfo(1))
                            Next

                            Return Tuple.Create(lDataSet, True)
                        Else
                            trans.Rollback()
                            gcMessage = .Parameters(0).Value.ToString()
                            gcMSG = .Parameters(0).Value.ToString()

                            Return Tuple.Create(CType(Nothing, DataSet), False)
                        End If
                    ElseIf p_CalledFrom = 3 Then
                        ' Mode 3 reads its result sets from the procedure's own REF CURSOR outputs
                        ' instead of from temp-table queries.
                        Logger.WriteLog(LogCategory.DALcall, "p_CalledFrom: " & p_CalledFrom)
                        Logger.WriteLog(LogCategory.DALcall, "CType(.Parameters(0).Value, String).Substring(0, 2).ToUpper: " & .Parameters(0).Value.ToString().Substring(0, 2).ToUpper)
                        'For Web only
                        If .Parameters(0).Value.ToString().Substring(0, 2).ToUpper = "OK" Then
                            Logger.WriteLog(LogCategory.DALcall, "CType(.Parameters(0).Value, String).Substring(0, 2).ToUpper: " & .Parameters(0).Value.ToString().Substring(0, 2).ToUpper)
                            gcMessage = .Parameters(0).Value.ToString()
                            gcMSG = .Parameters(0).Value.ToString()

                            Dim ldatable As New DataSet
                            ' An adapter built on lCommand executes the command again in Fill. The
                            ' procedure therefore runs a second time inside the same transaction,
                            ' and the DataSet comes from that second run, with Commit following
                            ' the Fill.
                            gOracleDataAdapter = New OracleDataAdapter(lCommand)
                            gOracleDataAdapter.Fill(ldatable)
                            trans.Commit()
                            gOracleDataAdapter.Dispose()
                            Return Tuple.Create(ldatable, True)
                        Else
                            ' A mode 3 failure rolls back and translates gcMSG through the same
                            ' chain, and no DataSet is returned.
                            trans.Rollback()
                            gcMessage = .Parameters(0).Value.ToString()
                            gcMSG = .Parameters(0).Value.ToString()
                            If Not gcMSG.Contains("OK") Then
                                gcMSG = ErrorList(gcMSG)
                            End If
                            If gcMSG.Contains("IS") Or gcMSG.Contains("ORA") Then
                                gcMSG = ErrorList(gcMSG)
                            End If
                            'exclusively data is already exist
                            If gcMSG.Contains("Data already exists") Then
                                gcMSG = "Data already exists"
                                Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & gcMSG)
                                gcMSG = ErrorList(gcMSG)
                            End If
                            Logger.WriteLog(LogCategory.DALcall, "End call pkg: " & gcMSG)
                            Return Tuple.Create(CType(Nothing, DataSet), False)
                        End If

                        'End For Web only
                    Else ' undefined
                        ' Unknown modes return without Commit or Rollback, leaving the transaction
                        ' pending.
                        gcMessage = "Undefined procedure call"
                        gcMSG = "Undefined procedure call"
                        Return Tuple.Create(CType(Nothing, DataSet), False)
                    End If
                End With
            End If
        Catch ex As Exception
            Logger.WriteLog(LogCategory.DALcall, "<Exception> " & ex.Message)
            ' Formats the exception with CatchOperations once for each output, so gcMessage keeps
            ' the formatted text. gcMSG is then replaced by fixed wording, the wording for PC010
            ' when the formatted text contains that marker.
            gcMessage = CatchOperations(ex)
            gcMSG = CatchOperations(ex)
            Logger.WriteLog(LogCategory.DALcall, "<Exception> " & gcMessage)
            Logger.WriteLog(LogCategory.DALcall, "<Exception> " & gcMSG)
            If gcMSG.Contains("PC010") Then
                gcMSG = "Data is already exists in the database"
            Else
                gcMSG = "User generated message - Custom Error"
                gcMSG = gcMSG.Substring(1)
            End If

            ' Rollback is attempted only when a transaction was begun and its connection still
            ' reports Open, so a failure before BeginTransaction skips it.
            If Not trans Is Nothing Then
                If trans.Connection.State = ConnectionState.Open Then
                    trans.Rollback()
                End If
            End If

            Return Tuple.Create(CType(Nothing, DataSet), False)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Execute the procedure parameter depend on p_Parameter, Begin/Commit/RollBack Transaction, and return cursor
    ''' </summary>
    ''' <param name="p_SPName">String, Name of procedure</param>
    ''' <param name="p_Parameter">ArrayList:
    ''' <list>
    '''     <para>Index 0: ParameterName</para>
    '''     <para>Index 1: DataType: 0: Input, 1: Output</para>
    '''     <para>Index 2: Integer or String: Value 0 (Integer) or 1 (String)</para>
    '''     <para>Index 3: Value of parameter (Input: set value, Output: value = Nothing)</para>
    ''' </list>
    ''' </param>
    ''' <param name="p_CalledFrom">
    ''' Long,
    ''' <list>
    '''     <para>0: To execute declare procedure else Nothing</para>
    '''     <para>1: to execute posting procedure else Nothing</para>
    '''     <para>2: to execute general procedure else Nothing</para>
    ''' </list>
    ''' </param>
    ''' <param name="p_TempTables">ArrayList, Holding temp table info</param>
    ''' <returns>Tuple(DataSet, Boolean): [1]DataSet, [2]Boolean</returns>
    Public Function LD_ExecProcedureTempAsync(ByVal p_SPName As String, _
                                              ByVal p_Parameter As ArrayList, _
                                              ByVal p_CalledFrom As Long, _
                                              ByVal p_TempTables As ArrayList, _
                                              ByVal p_oracleconnection As OracleConnection) As Tuple(Of DataSet, Boolean)

        ' Variant of LD_ExecProcedureTemp on a caller-supplied connection, run synchronously and
        ' without a gcMSG argument, so the outcome text goes only to the shared gcMessage. Several
        ' outcomes return Nothing instead of a tuple: ER20001, a general-mode failure, an unknown
        ' mode, and a connection that is not Open. Callers must test for Nothing before reading
        ' Item1 or Item2.
        Dim trans As OracleTransaction = Nothing
        Dim lCommand As New OracleCommand
        Dim lDataAdapter As OracleDataAdapter = Nothing
        Dim lDataSet As New DataSet
        Try
            If p_oracleconnection.State = ConnectionState.Open Then
                trans = p_oracleconnection.BeginTransaction()
                With lCommand 'Set the command object of the store procedure
                    .Connection = p_oracleconnection
                    .Transaction = trans
                    .CommandText = p_SPName
                    .CommandType = CommandType.StoredProcedure
                    For i As Long = 0 To p_Parameter.Count - 1

                        'Define Parameter associated to the command object of the store procedure
                        'p_Parameter(i) = "parameter name | datatype | variable type | value"                           
                        Dim lvParameter() As String = Split(p_Parameter.Item(i).ToString, "|")
                        ' Split has no limit here, so a value containing '|' keeps only its text
                        ' before the first '|' in lvParameter(3). The comparisons below are
                        ' textual, unlike LD_ExecProcedureTemp's numeric ones.
                        Debug.Print(lvParameter(0) & "|" & lvParameter(1) & "|" & lvParameter(2) & "|" & lvParameter(3))
                        Logger.WriteLog(LogCategory.DALcall, "Parameter: " & lvParameter(0) & "|" & lvParameter(1) & "|" & lvParameter(2) & "|" & lvParameter(3))

                        If lvParameter(1) = "1" Then 'OUTPUT VALUE PARAMETER
                            If lvParameter(2).ToString = "0" Then 'INTEGER
                                .Parameters.Add(lvParameter(0), OracleDbType.Char, 5000).Direction = ParameterDirection.Output
                            ElseIf lvParameter(2).ToString = "1" Then 'STRING
                                ' Output type 0 is CHAR 5000 and input type 1 is Decimal, as in
                                ' LD_ExecProcedure.
                                .Parameters.Add(lvParameter(0), OracleDbType.RefCursor, ParameterDirection.Output)
                            End If
                        Else 'Input only
                            If lvParameter(2).ToString = "1" Then 'NUMBER
                                .Parameters.Add(lvParameter(0), OracleDbType.Decimal).Value = lvParameter(3)
                            ElseIf lvParameter(2).ToString = "2" Then 'DATE
                                .Parameters.Add(lvParameter(0), OracleDbType.Date).Value = lvParameter(3)
                            Else 'OTHER TYPE
                                .Parameters.Add(lvParameter(0), OracleDbType.Char).Value = lvParameter(3)
                            End If
                        End If
                    Next

                    Logger.WriteLog(LogCategory.DALcall, "Executing")
                    'execute the declare procedure and store to the datatable, datarow
                    Dim lNumberOfRowAffected As Integer = .ExecuteNonQuery() 'tran id
                    Logger.WriteLog(LogCategory.DALcall, "After executing")
                    If p_CalledFrom = 0 Then 'main transaction (call as needed)
                        ' Mode 0 sets gcMessage to "OK" without checking any output, reads the
                        ' temp tables on the same connection, then commits.
                        gcMessage = "OK"
                        Dim lsTableInfo() As String 'Holding temp table name
                        For i As Integer = 0 To p_TempTables.Count - 1
                            lsTableInfo = Split(CType(p_TempTables(i), String), "|")

                            ' A local adapter is used here, so the gOracleDataAdapter field is
                            ' left untouched.
                            lDataAdapter = New OracleDataAdapter(lsTableInfo(0), p_oracleconnection) 'Set the Data Adapter object
                            lDataAdapter.Fill(lDataSet, lsTableInfo(1))
                        Next


                        trans.Commit()

                        Return Tuple.Create(lDataSet, True)
                    ElseIf p_CalledFrom = 1 Then 'posting transaction

                        ' Posting accepts only the OK, VL, FL and OE prefixes. The numeric codes
                        ' that LD_ExecProcedureTemp accepts roll back here.
                        If .Parameters(0).Value.ToString().Substring(0, 2) = "OK" Or _
                           .Parameters(0).Value.ToString().Substring(0, 2) = "VL" Or _
                           .Parameters(0).Value.ToString().Substring(0, 2) = "FL" Or _
                           .Parameters(0).Value.ToString().Substring(0, 2) = "OE" Then

                            'pkg will return batch id (i.e. Cb_Call_Analytic)
                            trans.Commit()
                            gcMessage = .Parameters(0).Value.ToString()

                            Dim lsTableInfo() As String 'Holding temp table name
                            For i As Integer = 0 To p_TempTables.Count - 1
                                lsTableInfo = Split(CType(p_TempTables(i), String), "|")

                                lDataAdapter = New OracleDataAdapter(lsTableInfo(0), p_oracleconnection) 'Set the Data Adapter object
                                lDataAdapter.Fill(lDataSet, lsTableInfo(1))
                            Next

                            Return Tuple.Create(lDataSet, True)
                        ElseIf .Parameters(0).Value.ToString().Substring(0, 2) = "ER" Then

                            ' An ER status with a number other than 20001 commits and returns the
                            ' tables with True. ER20001 rolls back and returns Nothing.
                            If .Parameters(0).Value.ToString().Substring(2, 5) <> "20001" Then
                                trans.Commit()
                                gcMessage = .Parameters(0).Value.ToString()

                                Dim lsTableInfo() As String 'Holding temp table name
                                For i As Integer = 0 To p_TempTables.Count - 1
                                    lsTableInfo = Split(CType(p_TempTables(i), String), "|")

                                    lDataAdapter = New OracleDataAdapter(lsTableInfo(0), p_oracleconnection) 'Set the Data Adapter object
                                    lDataAdapter.Fill(lDataSet, lsTableInfo(1))
                                Next
                                Return Tuple.Create(lDataSet, True)
                            Else
                                trans.Rollback()
                                gcMessage = .Parameters(0).Value.ToString()
                                Return Nothing
                            End If

                        Else
                            trans.Rollback()
                            gcMessage = .Parameters(0).Value.ToString()

                            Return Tuple.Create(CType(Nothing, DataSet), False)
                        End If
                    ElseIf p_CalledFrom = 2 Then  ' for general procedure

                        ' Commits and reads the temp tables only when Parameters(0) has a
                        ' case-insensitive OK prefix; otherwise it rolls back and returns Nothing.
                        If .Parameters(0).Value.ToString().Substring(0, 2).ToUpper = "OK" Then
                            trans.Commit()
                            gcMessage = .Parameters(0).Value.ToString()

                            Dim lsTableInfo() As String 'Holding temp table name
                            For i As Integer = 0 To p_TempTables.Count - 1
                                lsTableInfo = Split(CType(p_TempTables(i), String), "|")

                                lDataAdapter = New OracleDataAdapter(lsTableInfo(0), p_oracleconnection) 'Set the Data Adapter object
                                lDataAdapter.Fill(lDataSet, lsTableInfo(1))
                            Next
                            Return Tuple.Create(lDataSet, True)
                        Else
                            trans.Rollback()
                            gcMessage = .Parameters(0).Value.ToString()

                            Return Nothing
                        End If
                    Else ' undefined
                        gcMessage = "Undefined procedure call"
                        Return Nothing
                    End If
                End With
            End If
        Catch ex As Exception
            If Not trans Is Nothing Then
                trans.Rollback()
            End If
            ' The message names the failing method, because GetCurrentMethod here yields
            ' LD_ExecProcedureTempAsync. The result is "Oracle error is produced as: " plus the
            ' message, then a line "Function is: LD_ExecProcedureTempAsync".
            gcMessage = "Oracle error is produced as: " & ex.Message & vbCrLf & "Function is: " & System.Reflection.MethodBase.GetCurrentMethod().Name
            Return Tuple.Create(CType(Nothing, DataSet), False)
        End Try
    End Function

#End Region

#Region "IDisposable"
    ''' <summary>
    ''' With disposing True, closes gConnection if it is Open and disposes it, then releases the
    ''' command and adapter fields when they are set. disposedValue turns a second call into a
    ''' no-op.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                If gConnection IsNot Nothing Then
                    If gConnection.State = ConnectionState.Open Then
                        gConnection.Close()
                    End If
                    gConnection.Dispose()
                End If
                If gOracleCommand IsNot Nothing Then
                    gOracleCommand.Dispose()
                End If
                If gOracleDataAdapter IsNot Nothing Then
                    gOracleDataAdapter.Dispose()
                End If
            End If

            disposedValue = True
        End If
    End Sub

    ''' <summary>
    ''' IDisposable entry point. It runs the managed cleanup and tells the garbage collector that
    ''' this object needs no finalization.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(disposing:=True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class

' Fills the form's two firm lookup editors from one firm query and opens up to four separate
' Oracle sessions, held in gConnectionOpen through gConnectionOpen3. Each LD_Connect variant
' decrypts a user name and password, builds an Oracle connection string and puts a new
' OracleConnection in its own connection variable. It then opens that connection and reports the
' outcome through a Boolean and a ByRef message. The Open_Connection variants sit in front of
' these: they act only when their connection is Closed, encrypt cLdUserName and cLdPassWord into
' the shared lv_ fields, and pass glvDataString(0) as the data source. Any failure is shown in a
' message box. LoadFirmNumber reads through CLinkingServer.gConnectionOpen, then hands on to
' LoadFirmNumberNo.
Imports DevExpress.XtraEditors.Controls
Imports System.Data.OleDb
Imports CCMService.Common
Imports ldschil
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client
Imports TORVEDOR

Partial Public Class frmLDClientImport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Supplies the SQL text for the firm lookup in LoadFirmNumber; it is used there without a
    ''' Nothing check, so it must be set before that method runs or the Catch reports the exception.
    ''' </summary>
    Dim objLDmaster As clsLdmasterdetails

    ''' <summary>
    ''' Hold the encrypted user name and password most recently built by an Open_Connection variant;
    ''' every variant writes to these same two fields, and each call overwrites them.
    ''' </summary>
    Dim lv_UserName As String
    Dim lv_PassWord As String
    ''' <summary>
    ''' Receives the ByRef message from the LD_Connect variant, which is the text the message box
    ''' shows when an attempt returns False; after a success it holds "Connection successful. ".
    ''' </summary>
    Dim lv_ErrorMessage As String

    ''' <summary>
    ''' Binds one firm result set to both leFirmNumber and leMultiFirmName, then calls
    ''' LoadFirmNumberNo. Any exception from the query or the binding goes to ErrorFound with this
    ''' form, and LoadFirmNumberNo is then skipped.
    ''' </summary>
    Private Sub LoadFirmNumber()
        Dim ld_datatable As DataTable = Nothing
        Try
            ' The query text comes from objLDmaster using the schema name, the fixed argument 4
            ' and the connection; GetDataTable then runs it on that same connection.
            Dim strFirmNumberQuery As String = objLDmaster.getALLFirmnumber(CLinkingServer.gSchemaName, 4, CLinkingServer.gConnectionOpen)
            ld_datatable = CLinkingServer.GetDataTable(strFirmNumberQuery, CLinkingServer.gConnectionOpen)

            leFirmNumber.Properties.DataSource = ld_datatable
            ' Columns are appended rather than replaced, so each further call adds another
            ' FIRMCODE/FIRMNAME pair to this editor.
            leFirmNumber.Properties.Columns.Add(New LookUpColumnInfo("FIRMCODE", 20, "Firm Code"))
            leFirmNumber.Properties.Columns.Add(New LookUpColumnInfo("FIRMNAME", 20, "Firm Name"))
            ' The user sees FIRMNAME while the editor's value is FIRMCODE; FIRMCODE stays in the
            ' column list for the value binding but is hidden from the dropdown.
            leFirmNumber.Properties.DisplayMember = "FIRMNAME"
            leFirmNumber.Properties.ValueMember = "FIRMCODE"
            leFirmNumber.Properties.Columns("FIRMCODE").Visible = False
            ' Selects the first row returned, so this editor starts on the first firm;
            ' leMultiFirmName is given no such default.
            leFirmNumber.ItemIndex = 0

            ' The second editor shares the same DataTable and the same display and value setup as
            ' leFirmNumber.
            leMultiFirmName.Properties.DataSource = ld_datatable
            Dim lookupColumn = leMultiFirmName.Properties.Columns.Add(New LookUpColumnInfo("FIRMCODE", 20, "Firm Code"))
            leMultiFirmName.Properties.Columns.Add(New LookUpColumnInfo("FIRMNAME", 20, "Firm Name"))
            leMultiFirmName.Properties.DisplayMember = "FIRMNAME"
            leMultiFirmName.Properties.ValueMember = "FIRMCODE"
            leMultiFirmName.Properties.Columns("FIRMCODE").Visible = False

            ' Reached only when every binding step above succeeded, so LoadFirmNumberNo always
            ' runs after both editors are bound.
            LoadFirmNumberNo()
        Catch ex As Exception
            ErrorFound(ex, Me)
        Finally
            If ld_datatable IsNot Nothing Then
                ld_datatable.Dispose()
            End If
            ld_datatable = Nothing
        End Try
    End Sub

    Private Sub LoadFirmNumber_search()

    End Sub

    ''' <summary>
    ''' Builds and opens the primary Oracle session in gConnectionOpen. The user name and password
    ''' arrive encrypted and are decrypted with pcFieldname as the second argument, then combined
    ''' with p_DataString into a Data Source/User Id/Password string. Returns True with "Connection
    ''' successful. " in p_ErrorMessage, or False with a readable reason.
    ''' </summary>
    Public Function LD_Connect(ByVal p_UserName As String,
                           ByVal p_Password As String,
                           ByVal p_DataString As String,
                           ByRef p_ErrorMessage As String,
                           ByVal pcFieldname As String) As Boolean

        Dim cConString As String
        Try
            ' Reassigning the ByVal parameters changes only the local copies, so the caller's
            ' encrypted strings are left as they were.
            p_UserName = CommonCryptoEngine.Decrypt(p_UserName, pcFieldname)
            p_Password = CommonCryptoEngine.Decrypt(p_Password, pcFieldname)

            ' For example, data source DB1, user A and password B give "Data Source=DB1;User
            ' Id=A;Password=B;".
            cConString = "Data Source=" & p_DataString & _
                    ";User Id=" & p_UserName & _
                    ";Password=" & p_Password & _
                    ";"

            ' A newly constructed OracleConnection starts Closed, so this check always passes and
            ' Open is attempted; whatever object gConnectionOpen held before is replaced, not
            ' reused.
            gConnectionOpen = New OracleConnection(cConString)
            If gConnectionOpen.State = ConnectionState.Closed Then
                gConnectionOpen.Open()
            End If

            p_ErrorMessage = "Connection successful. "

            Return True

        Catch ex As OracleException

            ' Oracle failures are logged with the driver's message before that message is turned
            ' into user text.
            Logger.WriteLog(LogCategory.Error, ex.Message)

            ' The message starts with "Error: " and a line break, then gets exactly one reason;
            ' for ORA-01017 the result is "Error: ", a line break, then "Invalid
            ' UserName/Password. ".
            p_ErrorMessage = "Error: " & vbCrLf
            With ex
                ' Numbers are tested in order, and only the first matching branch appends text.
                If .Number = 19 Then
                    'ORA-00019: maximum number of session licenses exceeded
                    p_ErrorMessage = p_ErrorMessage & "Maximum session licenses exceeded. "
                ElseIf .Number = 1005 Then
                    'ORA-01005: null password given; logon denied
                    p_ErrorMessage = p_ErrorMessage & "Null password given. "
                ' This branch tests Number for two codes, 1014 and 1090, like the other
                ' branches.
                ElseIf .Number = 1014 Or .Number = 1090 Then
                    p_ErrorMessage = p_ErrorMessage & "Please contact database administrator."
                ElseIf .Number = 1017 Then
                    'ORA-01017: invalid username/password; logon denied
                    p_ErrorMessage = p_ErrorMessage & "Invalid UserName/Password. "
                ElseIf .Number = 1033 Then
                    'ORA-01033: ORACLE initialization or shutdown in progress
                    p_ErrorMessage = p_ErrorMessage & "Oracle initialization or shutdown in progress. "
                ElseIf .Number = 1045 Then
                    p_ErrorMessage = p_ErrorMessage & "Invalid User/Password/Privileges. "
                ElseIf .Number = 1925 Then
                    p_ErrorMessage = p_ErrorMessage & "Maximum 25 enabled roles exceeded. "
                ElseIf .Number = 12154 Then
                    'ORA-12154: TNS: could not resolve service name
                    p_ErrorMessage = p_ErrorMessage & "TNS: Could not resolve service name. "
                ElseIf .Number = 12203 Then
                    'ORA-12203: TNS:unable to connect to destination
                    p_ErrorMessage = p_ErrorMessage & "TNS:unable to connect to destination. "
                ElseIf .Number = 28000 Then
                    'ORA-28000: the account is locked
                    p_ErrorMessage = p_ErrorMessage & "The account is locked. "
                ElseIf .Number = 28001 Then
                    'ORA-28001: the password has expired
                    p_ErrorMessage = p_ErrorMessage & "The password has expired. "
                ' For this code and for any number not listed, the driver's own text is appended,
                ' which keeps details such as the grace period count.
                ElseIf .Number = 28002 Then
                    'ORA-28002: password will expire within %s grace periods
                    p_ErrorMessage = p_ErrorMessage & .Message
                Else
                    p_ErrorMessage = p_ErrorMessage & .Message
                End If
            End With
            Return False
        Catch ex As Exception
            ' Any other exception is not logged; its message is followed by a line break and the
            ' current method's name from reflection, here "LD_Connect".
            p_ErrorMessage = "Error: " & ex.Message & vbCrLf & _
                             Reflection.MethodInfo.GetCurrentMethod.Name
            Return False
        End Try
    End Function

#Region " Connection Instance 1 "

    ''' <summary>
    ''' Reconnects gConnectionOpen only when its State is Closed, leaving a connection in any other
    ''' state alone. gConnectionOpen must already reference an object, since reading State on
    ''' Nothing throws and the Catch shows that text. The credentials are encrypted here and
    ''' decrypted in LD_Connect with an empty pcFieldname. No value is assigned to the result, so
    ''' callers learn of failure only through the message box.
    ''' </summary>
    Private Function Open_Connection()

        Try

            If gConnectionOpen.State = ConnectionState.Closed Then

                lv_UserName = CryptingEngine.Encrypt(cLdUserName)
                lv_PassWord = CryptingEngine.Encrypt(cLdPassWord)

                ' The first entry of glvDataString is the data source here and in every other
                ' Open_Connection variant in this class.
                If LD_Connect(lv_UserName, lv_PassWord, glvDataString(0), lv_ErrorMessage, String.Empty) = False Then
                    MsgBox(lv_ErrorMessage)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

#End Region

#Region " Connection Instance - 2 "
    ''' <summary>
    ''' Same steps and error texts as LD_Connect, but the new connection goes to gConnectionOpen1,
    ''' so it can be opened or replaced without touching gConnectionOpen.
    ''' </summary>
    Public Function LD_Connect1(ByVal p_UserName As String,
                           ByVal p_Password As String,
                           ByVal p_DataString As String,
                           ByRef p_ErrorMessage As String,
                           ByVal pcFieldname As String) As Boolean

        Dim cConString As String
        Try
            p_UserName = CommonCryptoEngine.Decrypt(p_UserName, pcFieldname)
            p_Password = CommonCryptoEngine.Decrypt(p_Password, pcFieldname)

            cConString = "Data Source=" & p_DataString & _
                    ";User Id=" & p_UserName & _
                    ";Password=" & p_Password & _
                    ";"

            ' As in LD_Connect, the new object is Closed, so Open always runs and any previous
            ' gConnectionOpen1 object is replaced.
            gConnectionOpen1 = New OracleConnection(cConString)
            If gConnectionOpen1.State = ConnectionState.Closed Then
                gConnectionOpen1.Open()
            End If

            p_ErrorMessage = "Connection successful. "

            Return True

        Catch ex As OracleException

            Logger.WriteLog(LogCategory.Error, ex.Message)

            p_ErrorMessage = "Error: " & vbCrLf
            With ex
                If .Number = 19 Then
                    'ORA-00019: maximum number of session licenses exceeded
                    p_ErrorMessage = p_ErrorMessage & "Maximum session licenses exceeded. "
                ElseIf .Number = 1005 Then
                    'ORA-01005: null password given; logon denied
                    p_ErrorMessage = p_ErrorMessage & "Null password given. "
                ElseIf .Number = 1014 Or .Number = 1090 Then
                    p_ErrorMessage = p_ErrorMessage & "Please contact database administrator."
                ElseIf .Number = 1017 Then
                    'ORA-01017: invalid username/password; logon denied
                    p_ErrorMessage = p_ErrorMessage & "Invalid UserName/Password. "
                ElseIf .Number = 1033 Then
                    'ORA-01033: ORACLE initialization or shutdown in progress
                    p_ErrorMessage = p_ErrorMessage & "Oracle initialization or shutdown in progress. "
                ElseIf .Number = 1045 Then
                    p_ErrorMessage = p_ErrorMessage & "Invalid User/Password/Privileges. "
                ElseIf .Number = 1925 Then
                    p_ErrorMessage = p_ErrorMessage & "Maximum 25 enabled roles exceeded. "
                ElseIf .Number = 12154 Then
                    'ORA-12154: TNS: could not resolve service name
                    p_ErrorMessage = p_ErrorMessage & "TNS: Could not resolve service name. "
                ElseIf .Number = 12203 Then
                    'ORA-12203: TNS:unable to connect to destination
                    p_ErrorMessage = p_ErrorMessage & "TNS:unable to connect to destination. "
                ElseIf .Number = 28000 Then
                    'ORA-28000: the account is locked
                    p_ErrorMessage = p_ErrorMessage & "The account is locked. "
                ElseIf .Number = 28001 Then
                    'ORA-28001: the password has expired
                    p_ErrorMessage = p_ErrorMessage & "The password has expired. "
                ElseIf .Number = 28002 Then
                    'ORA-28002: password will expire within %s grace periods
                    p_ErrorMessage = p_ErrorMessage & .Message
                Else
                    p_ErrorMessage = p_ErrorMessage & .Message
                End If
            End With
            Return False
        Catch ex As Exception
            ' Reflection names this method, so the general error text ends with "LD_Connect1".
            p_ErrorMessage = "Error: " & ex.Message & vbCrLf & _
                             Reflection.MethodInfo.GetCurrentMethod.Name
            Return False
        End Try
    End Function
#End Region

#Region " Open Connection Instance - 2 "

    ''' <summary>
    ''' Mirrors Open_Connection for gConnectionOpen1: it acts only when that connection is Closed
    ''' and reports failure in a message box.
    ''' </summary>
    Private Function Open_Connection1()

        Try

            If gConnectionOpen1.State = ConnectionState.Closed Then

                lv_UserName = CryptingEngine.Encrypt(cLdUserName)
                lv_PassWord = CryptingEngine.Encrypt(cLdPassWord)

                ' Uses the same cLdUserName, cLdPassWord and glvDataString(0) as Open_Connection,
                ' so both sessions log on as the same user to the same data source.
                If LD_Connect1(lv_UserName, lv_PassWord, glvDataString(0), lv_ErrorMessage, String.Empty) = False Then
                    Dim result As MsgBoxResult = MsgBox(lv_ErrorMessage)
                End If
            End If

        Catch ex As Exception
            Dim result As MsgBoxResult = MsgBox(ex.Message)
        End Try


    End Function

#End Region

#Region " Connection Instance - 3 "
    ''' <summary>
    ''' Third copy of the connect routine, writing to gConnectionOpen2 with the same Oracle
    ''' messages; its general error text ends with "LD_Connect2".
    ''' </summary>
    Public Function LD_Connect2(ByVal p_UserName As String,
                           ByVal p_Password As String,
                           ByVal p_DataString As String,
                           ByRef p_ErrorMessage As String,
                           ByVal pcFieldname As String) As Boolean

        Dim cConString As String
        Try
            p_UserName = CommonCryptoEngine.Decrypt(p_UserName, pcFieldname)
            p_Password = CommonCryptoEngine.Decrypt(p_Password, pcFieldname)

            cConString = "Data Source=" & p_DataString & _
                    ";User Id=" & p_UserName & _
                    ";Password=" & p_Password & _
                    ";"

            gConnectionOpen2 = New OracleConnection(cConString)
            If gConnectionOpen2.State = ConnectionState.Closed Then
                gConnectionOpen2.Open()
            End If

            p_ErrorMessage = "Connection successful. "

            Return True

        Catch ex As OracleException

            Logger.WriteLog(LogCategory.Error, ex.Message)

            p_ErrorMessage = "Error: " & vbCrLf
            With ex
                If .Number = 19 Then
                    'ORA-00019: maximum number of session licenses exceeded
                    p_ErrorMessage = p_ErrorMessage & "Maximum session licenses exceeded. "
                ElseIf .Number = 1005 Then
                    'ORA-01005: null password given; logon denied
                    p_ErrorMessage = p_ErrorMessage & "Null password given. "
                ElseIf .Number = 1014 Or .Number = 1090 Then
                    p_ErrorMessage = p_ErrorMessage & "Please contact database administrator."
                ElseIf .Number = 1017 Then
                    'ORA-01017: invalid username/password; logon denied
                    p_ErrorMessage = p_ErrorMessage & "Invalid UserName/Password. "
                ElseIf .Number = 1033 Then
                    'ORA-01033: ORACLE initialization or shutdown in progress
                    p_ErrorMessage = p_ErrorMessage & "Oracle initialization or shutdown in progress. "
                ElseIf .Number = 1045 Then
                    p_ErrorMessage = p_ErrorMessage & "Invalid User/Password/Privileges. "
                ElseIf .Number = 1925 Then
                    p_ErrorMessage = p_ErrorMessage & "Maximum 25 enabled roles exceeded. "
                ElseIf .Number = 12154 Then
                    'ORA-12154: TNS: could not resolve service name
                    p_ErrorMessage = p_ErrorMessage & "TNS: Could not resolve service name. "
                ElseIf .Number = 12203 Then
                    'ORA-12203: TNS:unable to connect to destination
                    p_ErrorMessage = p_ErrorMessage & "TNS:unable to connect to destination. "
                ElseIf .Number = 28000 Then
                    'ORA-28000: the account is locked
                    p_ErrorMessage = p_ErrorMessage & "The account is locked. "
                ElseIf .Number = 28001 Then
                    'ORA-28001: the password has expired
                    p_ErrorMessage = p_ErrorMessage & "The password has expired. "
                ElseIf .Number = 28002 Then
                    'ORA-28002: password will expire within %s grace periods
                    p_ErrorMessage = p_ErrorMessage & .Message
                Else
                    p_ErrorMessage = p_ErrorMessage & .Message
                End If
            End With
            Return False
        Catch ex As Exception
            p_ErrorMessage = "Error: " & ex.Message & vbCrLf & _
                             Reflection.MethodInfo.GetCurrentMethod.Name
            Return False
        End Try
    End Function
#End Region

#Region " Open Connection Instance - 3 "

    ''' <summary>
    ''' Runs LD_Connect2 only when gConnectionOpen2 is Closed.
    ''' </summary>
    Private Function Open_Connection2()

        Try

            ' If gConnectionOpen2 is Nothing, reading State throws and the Catch shows the
            ' exception text instead of connecting.
            If gConnectionOpen2.State = ConnectionState.Closed Then

                lv_UserName = CryptingEngine.Encrypt(cLdUserName)
                lv_PassWord = CryptingEngine.Encrypt(cLdPassWord)

                ' On failure lv_ErrorMessage holds either the translated Oracle reason or the
                ' general exception text from LD_Connect2.
                If LD_Connect2(lv_UserName, lv_PassWord, glvDataString(0), lv_ErrorMessage, String.Empty) = False Then
                    MsgBox(lv_ErrorMessage)
                End If
            End If

        Catch ex As Exception
            Dim result As MsgBoxResult = MsgBox(ex.Message)
        End Try

    End Function

#End Region

#Region " Connection Instance 4 "
    ''' <summary>
    ''' Fourth copy of the connect routine, writing to gConnectionOpen3 with the same Oracle
    ''' messages; its general error text ends with "LD_Connect3".
    ''' </summary>
    Public Function LD_Connect3(ByVal p_UserName As String,
                           ByVal p_Password As String,
                           ByVal p_DataString As String,
                           ByRef p_ErrorMessage As String,
                           ByVal pcFieldname As String) As Boolean

        Dim cConString As String
        Try
            p_UserName = CommonCryptoEngine.Decrypt(p_UserName, pcFieldname)
            p_Password = CommonCryptoEngine.Decrypt(p_Password, pcFieldname)

            cConString = "Data Source=" & p_DataString & _
                    ";User Id=" & p_UserName & _
                    ";Password=" & p_Password & _
                    ";"

            ' Replacing gConnectionOpen3 here leaves the other three connection variables
            ' unchanged.
            gConnectionOpen3 = New OracleConnection(cConString)
            If gConnectionOpen3.State = ConnectionState.Closed Then
                gConnectionOpen3.Open()
            End If

            p_ErrorMessage = "Connection successful. "

            Return True

        Catch ex As OracleException

            Logger.WriteLog(LogCategory.Error, ex.Message)

            ' Each listed number adds a fixed sentence, and the two-code branch adds the same
            ' contact text for either code.
            p_ErrorMessage = "Error: " & vbCrLf
            With ex
                If .Number = 19 Then
                    'ORA-00019: maximum number of session licenses exceeded
                    p_ErrorMessage = p_ErrorMessage & "Maximum session licenses exceeded. "
                ElseIf .Number = 1005 Then
                    'ORA-01005: null password given; logon denied
                    p_ErrorMessage = p_ErrorMessage & "Null password given. "
                ElseIf .Number = 1014 Or .Number = 1090 Then
                    p_ErrorMessage = p_ErrorMessage & "Please contact database administrator."
                ElseIf .Number = 1017 Then
                    'ORA-01017: invalid username/password; logon denied
                    p_ErrorMessage = p_ErrorMessage & "Invalid UserName/Password. "
                ElseIf .Number = 1033 Then
                    'ORA-01033: ORACLE initialization or shutdown in progress
                    p_ErrorMessage = p_ErrorMessage & "Oracle initialization or shutdown in progress. "
                ElseIf .Number = 1045 Then
                    p_ErrorMessage = p_ErrorMessage & "Invalid User/Password/Privileges. "
                ElseIf .Number = 1925 Then
                    p_ErrorMessage = p_ErrorMessage & "Maximum 25 enabled roles exceeded. "
                ElseIf .Number = 12154 Then
                    'ORA-12154: TNS: could not resolve service name
                    p_ErrorMessage = p_ErrorMessage & "TNS: Could not resolve service name. "
                ElseIf .Number = 12203 Then
                    'ORA-12203: TNS:unable to connect to destination
                    p_ErrorMessage = p_ErrorMessage & "TNS:unable to connect to destination. "
                ElseIf .Number = 28000 Then
                    'ORA-28000: the account is locked
                    p_ErrorMessage = p_ErrorMessage & "The account is locked. "
                ElseIf .Number = 28001 Then
                    'ORA-28001: the password has expired
                    p_ErrorMessage = p_ErrorMessage & "The password has expired. "
                ElseIf .Number = 28002 Then
                    'ORA-28002: password will expire within %s grace periods
                    p_ErrorMessage = p_ErrorMessage & .Message
                Else
                    p_ErrorMessage = p_ErrorMessage & .Message
                End If
            End With
            Return False
        Catch ex As Exception
            p_ErrorMessage = "Error: " & ex.Message & vbCrLf & _
                             Reflection.MethodInfo.GetCurrentMethod.Name
            Return False
        End Try
    End Function
#End Region


End Class

' Holds one shared Oracle connection plus the session settings read at login, and builds SQL text
' that other code splices into its queries. CCMInitconnection must run first: it opens gcConn,
' stores the credentials and loads softcontrol's first row, which sets gcencryptprofile and so
' decides whether LD_DataTable queries directly or through a stored procedure call made by
' LD_Getcursordata. Outcomes are reported through gcErrormessage rather than exceptions, and
' catchoperation rewrites it from a stack frame when an unexpected exception is caught. getmaskstr
' and Branchfilter return SQL fragments shaped by the masking flag, the user type and gcUserid.
Imports System
Imports System.Data
Imports Oracle.ManagedDataAccess.Client
Imports Microsoft.VisualBasic
Imports System.Text
Imports System.Security.Cryptography
Imports System.IO
Imports System.Linq

Public Class clsconnection

    ''' <summary>
    ''' Shared by every query method here; LD_DataTable and LD_Getcursordata both test its State and
    ''' give up when it is Closed.
    ''' </summary>
    Public gcConn As New OracleConnection
    ''' <summary>
    ''' Compared with "Y" in LD_DataTable to choose the stored procedure path; it is only loaded
    ''' from softcontrol during CCMInitconnection.
    ''' </summary>
    Public gcencryptprofile As String
    Public gcFinancialyear As String = ""
    Public gcUserid As String = ""
    Public gcdatastring As String = ""
    Public gcuserpassword As String = ""
    ''' <summary>
    ''' Status channel for callers: "Rows Found:n" after a query, Oracle hints appended on login
    ''' failure, or the text built by catchoperation.
    ''' </summary>
    Public gcErrormessage As String = ""
    Public gnlogintype As Integer
    ''' <summary>
    ''' When True, Branchfilter returns an empty string so no branch restriction is added.
    ''' </summary>
    Public gbbranchloginasho As Boolean
    ''' <summary>
    ''' Turns on the SQL masking expressions built by getmaskstr; False returns fields untouched.
    ''' </summary>
    Public gbmaskeddata As Boolean = False
    ''' <summary>
    ''' Chooses which code column Branchfilter's "PDC TABLE" case compares.
    ''' </summary>
    Public gcusertype As String = ""
    Public gcencrkey As String = ""
    Public DefaultFirm As String = ""
    Public gcsingledatabase As String = ""
    ''' <summary>
    ''' Schema prefix put before table names in clsUtility's SQL; empty, the tables are named bare.
    ''' </summary>
    Public lcInsHead As String = ""

    Enum LoginType
        HO
        Branch
    End Enum
    Public gLoginType As LoginType = LoginType.HO


    ''' <summary>
    ''' On success returns "Rows Found:"; on an OracleException returns the raw message while
    ''' gcErrormessage gets the friendlier hint; on any other exception returns Nothing, with
    ''' gcErrormessage set by catchoperation.
    ''' </summary>
    Public Function CCMInitconnection(tcSqlsource As String, tcSqluser As String, tcSQlpassword As String) As String
        Try
            Dim lcconstring As String = Nothing

            lcconstring = "Data Source=" & tcSqlsource & ";user id=" & tcSqluser & ";Password=" & tcSQlpassword & ";"

            ' The connection string is assembled from the three arguments, so a failure here
            ' leaves the stored user id, password and source unchanged.
            gcConn = New OracleConnection(lcconstring)
            gcConn.Open()
            gcUserid = tcSqluser
            gcuserpassword = tcSQlpassword
            gcdatastring = tcSqlsource

            Dim lcquery As String = ""
            Dim lcresult As New DataTable


            ' On a first call gcencryptprofile is still Nothing, which is not "Y", so this read
            ' goes through the plain adapter path of LD_DataTable.
            lcquery = "Select encryptedprofile,financialyear,defaultfirm,singledatabase from softcontrol"
            lcresult = LD_DataTable(lcquery)

            If lcresult IsNot Nothing Then
                Select Case 1
                    Case 1
                        If lcresult.Rows.Count > 0 Then
                            ' Only the first row of softcontrol is used; with no rows the earlier
                            ' settings are kept.
                            gcencryptprofile = lcresult.Rows(0).Item("encryptedprofile")
                            gcFinancialyear = lcresult.Rows(0).Item("financialyear").ToString()
                            DefaultFirm = lcresult.Rows(0).Item("defaultfirm").ToString()
                            gcsingledatabase = lcresult.Rows(0).Item("singledatabase").ToString()
                        End If
                End Select
            End If

            ' Overwrites the count message from LD_DataTable, so callers see "Rows Found:" without
            ' a number even when rows were read.
            gcErrormessage = "Rows Found:"

            CCMInitconnection = gcErrormessage


        Catch err As Oracle.ManagedDataAccess.Client.OracleException
            ' Hints are appended with &= onto whatever gcErrormessage already held, so text from
            ' earlier calls stays in front.
            If err.Number = 19 Then
                gcErrormessage &= "Maximum number of open cursors exceeded" & vbCrLf
            ElseIf err.Number = 1005 Then
                gcErrormessage &= "No Password Found" & vbCrLf
            ElseIf err.Number = 1014 OrElse err.ErrorCode = 1090 Then
                gcErrormessage &= "Issue With Sqlserver User Id" & vbCrLf
            ElseIf err.Number = 1017 Then
                gcErrormessage &= "Your Database User Id Incorrect" & vbCrLf
            ElseIf err.Number = 1033 Then
                gcErrormessage &= "Issue With Connect String -.NET Libraries Too Old" & vbCrLf
            ElseIf err.Number = 1045 Then
                gcErrormessage &= "Can not log on. User does not have CREATE SESSION privilege." & vbCrLf
            ElseIf err.Number = 1925 Then
                gcErrormessage &= "CREATEROLLBACK_SEGMENT privilege required." & vbCrLf
            ElseIf err.Number = 12154 Then
                gcErrormessage &= "Sql server  is not correct.Instance name or listener id incorrect" & vbCrLf
            ElseIf err.Number = 12203 Then
                gcErrormessage &= "No listener is running on the server specified." & vbCrLf
            ElseIf err.Number = 28000 Then
                gcErrormessage &= "Your sql username was locked by the DBA or expired." & vbCrLf
            ElseIf err.Number = 28001 Then
                gcErrormessage &= "Password expired, please change your Oracle password using SQL Plus." & vbCrLf
            ElseIf err.Number = 28002 Then
                gcErrormessage &= "Your password will expire in a few days.  Please change your password with SQL Plus or contact your DBA for more information." & vbCrLf
            Else
                gcErrormessage &= "Oracle Error No: " & err.Message
            End If
            Return err.Message
        Catch err As System.Exception
            Call catchoperation(err)
        End Try


    End Function
    ''' <summary>
    ''' Turns an exception into one line in gcErrormessage and passes it to WriteLog, using the
    ''' inner exception's stack trace when one exists but the outer exception's message.
    ''' </summary>
    Public Sub catchoperation(ByVal ex As System.Exception)
        Dim ln As Integer = 0
        Dim mth As String = String.Empty
        Dim fl As String = String.Empty
        Dim msg As String = String.Empty

        Dim qIdx As Integer = 0
        Dim st As StackTrace = Nothing
        Dim errwithinner As Exception = ex

        If errwithinner.InnerException IsNot Nothing Then
            errwithinner = errwithinner.InnerException
        End If

        ' The True argument asks for file and line information, which is only present when debug
        ' symbols are available.
        st = New StackTrace(errwithinner, True)

        Dim qry As Object = Nothing

        If st.FrameCount > 0 Then
            ' Frames run from the throwing method outward, so LastOrDefault picks the outermost
            ' frame that has both a file name and a method.
            qry = st.GetFrames().Where(Function(sf)
                                           Return Not sf.GetFileName() Is Nothing And Not sf.GetMethod() Is Nothing
                                       End Function).Select(Function(sf) sf).LastOrDefault()
        End If

        If qry Is Nothing Then
            ' Falls back to the last frame even without file details; FrameCount 0 gives -1 and
            ' every field becomes "N/A".
            qIdx = st.FrameCount - 1
            If qIdx = -1 Then
                ln = 0
                mth = "N/A"
                fl = "N/A"
                msg = ex.Message
            Else
                ln = st.GetFrame(qIdx).GetFileLineNumber()
                mth = st.GetFrame(qIdx).GetMethod().Name
                fl = st.GetFrame(qIdx).GetFileName()
                msg = ex.Message
            End If
        Else
            ln = qry.GetFileLineNumber()
            mth = qry.GetMethod().Name
            fl = qry.GetFileName()
            msg = ex.Message
        End If

        If fl IsNot Nothing Then
            ' Keeps only the part after the last backslash, so "C:\src\clsconnection.vb" becomes
            ' "clsconnection.vb".
            fl = fl.Substring(fl.LastIndexOf("\") + 1)
        Else
            fl = "N/A"
        End If


        Dim file As String = If(Not fl.Trim().Equals(String.Empty), fl, "N/A")


        gcErrormessage = "Error Message : " + msg + Environment.NewLine + "Method Name : " + mth + "Line No: " + ln.ToString()
        Call WriteLog(gcErrormessage)
    End Sub
    Public Sub WriteLog(logDesc As String)

    End Sub
    ''' <summary>
    ''' Returns Nothing when the connection is closed; otherwise a table, left empty when the stored
    ''' procedure path fails, with gcErrormessage describing the outcome.
    ''' </summary>
    Public Function LD_DataTable(ByVal p_SQL As String) As DataTable
        Dim lcadp As New OracleDataAdapter
        Dim lctable As New DataTable

        If gcConn.State = ConnectionState.Closed Then
            gcErrormessage = "Connection Closed with Database"
            LD_DataTable = Nothing
        ElseIf gcencryptprofile = "Y" Then

            Dim lcParameter_list As New ArrayList
            lcParameter_list.Add("pc_enckey")
            ' The SQL text is sent as hex with the dashes removed, so "AB" becomes "4142";
            ' Encoding.Default decides the bytes for non-ASCII characters.
            lcParameter_list.Add("pc_sql" + BitConverter.ToString(Encoding.Default.GetBytes(p_SQL)).Replace("-", ""))
            lcParameter_list.Add("pc_user" + gcUserid)
            lcParameter_list.Add("pc_msg")
            ' gcErrormessage is passed by reference, so the procedure's fourth parameter, or an
            ' exception message, lands in it directly.
            Dim ll_result As Object = LD_Getcursordata("pkg_stdclass.sp_runsql", lcParameter_list, gcErrormessage)
            If TypeOf (ll_result) Is String Then
                gcErrormessage = CType(ll_result, String)
            ElseIf TypeOf (ll_result) Is DataTable Then
                lctable = TryCast(ll_result, DataTable).Copy
            End If

            ' A procedure message starting with "OK" is replaced by the row count; any other
            ' message is left for the caller to read.
            If gcErrormessage.Substring(0, 2) = "OK" Then
                gcErrormessage = "Rows Found:" + lctable.Rows.Count.ToString
            End If
            LD_DataTable = lctable
        Else
            ' Fill opens and closes the connection only if it was closed, which cannot happen
            ' here, so gcConn stays open afterwards.
            lcadp = New OracleDataAdapter(p_SQL, gcConn)
            lctable = New DataTable
            lcadp.Fill(lctable)
            gcErrormessage = "Rows Found:" + lctable.Rows.Count.ToString
            LD_DataTable = lctable

        End If
    End Function

    ''' <summary>
    ''' Runs p_SPName inside its own transaction and returns a DataTable on success, Nothing after
    ''' an exception, or a message string when the connection is closed.
    ''' </summary>
    Public Function LD_Getcursordata(ByVal p_SPName As String, ByVal p_Parameter As ArrayList, Optional ByRef p_ErrMsg As String = Nothing) As Object

        Dim ld_cmd As New OracleCommand
        Dim lc_Tran As OracleTransaction
        Dim ln_Idx As Long
        Dim ln_Semi() As Integer = Nothing
        Dim c_Value() As String
        Dim lc_Field As String = String.Empty

        If gcConn.State = ConnectionState.Closed Then
            LD_Getcursordata = "Connection Closed with Database"
        Else
            Dim lcparm As String = ""
            lc_Tran = gcConn.BeginTransaction
            Try
                With ld_cmd
                    .Connection = gcConn
                    .Transaction = lc_Tran
                    .CommandText = p_SPName
                    .CommandType = CommandType.StoredProcedure

                    For ln_Idx = 0 To p_Parameter.Count - 1

                        ' Each entry is "name,second,type,value"; the second field only appears in
                        ' the log text, and anything after a third comma is dropped from the
                        ' value.
                        c_Value = Split(p_Parameter(CInt(ln_Idx)).ToString, ",")
                        lcparm = c_Value(0) + "-" + c_Value(1) + "-" + c_Value(2) + "-" + c_Value(3)
                        ' Type codes: "C" gives Decimal, "N" gives Date, "BL" reads a Blob from
                        ' the file path in the value, "L" gives Clob, and any other code gives
                        ' Char, so "pc_name,x,V,SMITH" becomes a Char parameter holding "SMITH".
                        If c_Value(2).ToString() = "C" Then
                            Select Case 1
                                Case 1
                                    .Parameters.Add(c_Value(0), OracleDbType.Decimal).Value = c_Value(3)
                            End Select
                        ElseIf c_Value(2).ToString() = "N" Then
                            .Parameters.Add(c_Value(0), OracleDbType.Date).Value = c_Value(3)
                        ElseIf c_Value(2).ToString() = "BL" Then
                            PR_frmblobinput(OracleDbType.Blob, c_Value(0), ld_cmd, Nothing, c_Value(3))
                        ElseIf c_Value(2).ToString() = "L" Then
                            .Parameters.Add(c_Value(0), OracleDbType.Clob).Value = c_Value(3)

                        Else
                            .Parameters.Add(c_Value(0), OracleDbType.Char).Value = c_Value(3)
                        End If
                    Next

                    .ExecuteNonQuery()
                    ' Exactly four parameters is taken to mean the fourth carries a message back
                    ' to p_ErrMsg.
                    If .Parameters.Count = 4 Then
                        p_ErrMsg = .Parameters(3).Value.ToString
                    End If

                    Dim ld_dt As New DataTable

                    ' The adapter uses ld_cmd as its select command, so Fill executes the
                    ' procedure once more to load its result set.
                    Dim ld_Dataadp As OracleDataAdapter = New OracleDataAdapter(ld_cmd)
                    Dim ln_count As Integer = ld_Dataadp.Fill(ld_dt)

                    ' The commit follows both executions; any exception before it rolls back
                    ' everything this call did.
                    lc_Tran.Commit()

                    ld_Dataadp.Dispose()

                    LD_Getcursordata = ld_dt
                    Exit Function
                End With
            Catch ex As Exception
                ' p_ErrMsg is set first, then catchoperation overwrites gcErrormessage, so when
                ' LD_DataTable passes gcErrormessage the catchoperation text is what remains.
                p_ErrMsg = ex.Message
                WriteLog("Fail To Insert LD_Getcursordata Error On stored Procedure For " & p_SPName & " Character - " & lcparm)
                lc_Tran.Rollback()
                Call catchoperation(ex)

                LD_Getcursordata = Nothing
            Finally
                If Not ld_cmd Is Nothing Then
                    ld_cmd.Dispose()

                End If
            End Try
        End If
    End Function
    ''' <summary>
    ''' Adds a binary parameter read from filepath or, failing that, from ms; a missing file or no
    ''' source at all gives DBNull.
    ''' </summary>
    Private Sub PR_frmblobinput(ByVal c_FieldType As Object, ByVal c_Fieldname As String, ByRef LF_Command As OracleCommand, Optional ByRef ms As MemoryStream = Nothing, Optional ByVal filepath As String = Nothing)
        Dim objData() As Byte = Nothing

        If filepath IsNot Nothing Then
            If File.Exists(filepath) Then
                Using fs As FileStream = New FileStream(filepath, FileMode.Open, FileAccess.Read)
                    ' The array is sized to the whole stream, so content beyond Integer range
                    ' cannot be loaded.
                    ReDim objData(CInt((fs.Length - 1)))
                    Dim count As Integer = fs.Read(objData, 0, CInt(fs.Length))
                End Using
            End If
        ElseIf ms IsNot Nothing Then
            ReDim objData(CInt((ms.Length - 1)))
            Dim count As Integer = ms.Read(objData, 0, CInt(ms.Length))
            ' The memory stream is read from its current position and then rewound to the start.
            Dim c As Long = ms.Seek(0, System.IO.SeekOrigin.Begin)
        End If

        Dim lc_Parameter As New OracleParameter
        lc_Parameter.OracleDbType = c_FieldType
        lc_Parameter.ParameterName = c_Fieldname
        lc_Parameter.Value = IIf(objData Is Nothing, DBNull.Value, objData)

        Dim test As OracleParameter = LF_Command.Parameters.Add(lc_Parameter)


    End Sub
    ''' <summary>
    ''' Returns SQL expression text, not data: when masking is on the field is wrapped in
    ''' NVL(field,' ') unless it already contains "NVL(", so nulls mask as a single space.
    ''' </summary>
    Public Function getmaskstr(ByVal lcoption As String, ByVal lcfield As String) As String
        If gbmaskeddata = False Then
            getmaskstr = lcfield
            Return getmaskstr
        End If
        If lcfield.ToUpper.IndexOf("NVL(") < 0 Then
            lcfield = "NVL(" + lcfield + ",' ')"
        End If
        Select Case lcoption
            Case "TEL", "MOB"
                ' Keeps the last four characters and pads left with X to the full length:
                ' "9876543210" gives "XXXXXX3210".
                getmaskstr = "LPAD(SUBSTR(" & lcfield & ",LENGTH(" & lcfield & ")-3),LENGTH(" & lcfield & "),'X')"
            Case "NAME"
                ' With no space the whole value becomes X of the same length; otherwise "XXXX"
                ' plus everything from the first space, so "JOHN SMITH" gives "XXXX SMITH".
                getmaskstr = "DECODE(INSTR(" & lcfield & ",' '),0,LPAD('X',LENGTH(" & lcfield & "),'X'),'XXXX'||SUBSTR(" & lcfield & ",INSTR(" & lcfield & ",' ')))"
            Case "MAIL"
                getmaskstr = "DECODE(INSTR(" & lcfield & ",'@'),'','XXXXXXXX','XXXXXXXX'||SUBSTR(" & lcfield & ",INSTR(" & lcfield & ",'@',-1)))"
            Case Else
                getmaskstr = lcfield
        End Select
        Return getmaskstr
    End Function
    ''' <summary>
    ''' Returns a fragment starting with "AND" for a WHERE clause, limiting rows to codes assigned
    ''' to gcUserid in Laanguserotbl; unknown table types return an empty string.
    ''' </summary>
    Public Function Branchfilter(ByVal lcbranchfield As Object, ByVal lcbranchtype As Object) As String
        If gbbranchloginasho = True Then
            Dim Branchfilter1 As String = ""
            Return Branchfilter1
        End If
        Branchfilter = String.Empty
        Select Case lcbranchtype
            Case "PDC TABLE"
                If gcusertype = "O" Then
                    ' The typed PDC cases compare a fixed column chosen by gcusertype and ignore
                    ' lcbranchfield.
                    Branchfilter = "AND (cast  (co_code as nvarchar2(10)) in (select  to_char(co_code) from Laanguserotbl"
                    Branchfilter += " where"
                    ' The user id is trimmed and single quotes are doubled, so "o'neil " is
                    ' embedded as 'o''neil'.
                    Branchfilter = Branchfilter + " CO_userid='" + gcUserid.Trim.Replace("'", "''") & "')"
                    Branchfilter += " ) "

                ElseIf gcusertype = "D" Then
                    Branchfilter = "AND (cast  (dv_code as nvarchar2(10)) in (select  to_char(dv_code) from Laanguserotbl"
                    Branchfilter += " where"
                    Branchfilter = Branchfilter + " CO_userid='" + gcUserid.Trim.Replace("'", "''") & "')"
                    Branchfilter += " ) "
                ElseIf gcusertype = "M" Then
                    Branchfilter = "AND (cast  (lo_code as nvarchar2(10)) in (select  to_char(lo_code) from Laanguserotbl"
                    Branchfilter += " where"
                    Branchfilter = Branchfilter + " CO_userid='" + gcUserid.Trim.Replace("'", "''") & "')"
                    Branchfilter += " ) "
                ElseIf gcusertype = "P" Then
                    Branchfilter = "AND (cast  (rgn_code as nvarchar2(10)) in (select  to_char(rgn_code) from Laanguserotbl"
                    Branchfilter += " where"
                    Branchfilter = Branchfilter + " CO_userid='" + gcUserid.Trim.Replace("'", "''") & "')"
                    Branchfilter += " ) "
                ElseIf gcusertype = "A" Then
                    Branchfilter = "AND (cast  (ar_code as nvarchar2(10)) in (select  to_char(ar_code) from Laanguserotbl"
                    Branchfilter += " where"
                    Branchfilter = Branchfilter + " CO_userid='" + gcUserid.Trim.Replace("'", "''") & "')"
                    Branchfilter += " ) "
                ElseIf gcusertype = "R" Then
                    Branchfilter = "AND (cast  (rg_code as nvarchar2(10)) in (select  to_char(rg_code) from Laanguserotbl"
                    Branchfilter += " where"
                    Branchfilter = Branchfilter + " CO_userid='" + gcUserid.Trim.Replace("'", "''") & "')"
                    Branchfilter += " ) "
                Else
                    ' Users of any other type are matched on sl_sno against lcbranchfield.
                    Branchfilter = "AND " & lcbranchfield & " in  (select  to_char(sl_sno) from Laanguserotbl"
                    Branchfilter += " where ("
                    Branchfilter = Branchfilter + " Laanguserotbl.CO_userid='" + gcUserid.Trim.Replace("'", "''") & "')"
                    Branchfilter += ")"
                End If
            Case "BRANCH TABLE"
                Branchfilter = "AND " & lcbranchfield & " in (select  to_char(br_code) from Laanguserotbl"
                Branchfilter += " where co_code<>'0' and ("
                Branchfilter = Branchfilter + " Laanguserotbl.CO_userid='" + gcUserid.Trim.Replace("'", "''") & "')"
                ' Also admits rows held by admin ids from laangadmn whose co_code appears as
                ' combraid on Laanguserotbl rows with co_code '0'.
                Branchfilter += " or Laanguserotbl.CO_userid in (select laangadmn.adminid from laangadmn where co_code in (select combraid from Laanguserotbl where co_code='0'))"
                Branchfilter += " )"
            Case "DIVISION TABLE"
                Branchfilter = "AND " & lcbranchfield & " in (select  to_char(dv_code) from Laanguserotbl"
                Branchfilter += " where co_code<>'0' and ("
                Branchfilter = Branchfilter + " Laanguserotbl.CO_userid='" + gcUserid.Trim.Replace("'", "''") & "')"
                Branchfilter += " or Laanguserotbl.CO_userid in (select laangadmn.adminid from laangadmn where co_code in (select combraid from Laanguserotbl where co_code='0'))"
                Branchfilter += " )"
            Case "REGION TABLE"
                Branchfilter = "AND " & lcbranchfield & " in (select  to_char(rgn_code) from Laanguserotbl"
                Branchfilter += " where co_code<>'0' and ("
                Branchfilter = Branchfilter + " Laanguserotbl.CO_userid='" + gcUserid.Trim.Replace("'", "''") & "')"
                Branchfilter += " or Laanguserotbl.CO_userid in (select laangadmn.adminid from laangadmn where co_code in (select combraid from Laanguserotbl where co_code='0'))"
                Branchfilter += " )"
        End Select
        Return Branchfilter
    End Function
End Class

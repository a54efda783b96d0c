' Changes the client's 360 API password and builds Form A report outputs. changeBSEPassword
' decrypts database settings from app config and keeps the resulting connection string and the
' first row of ccm_Client360Login in instance fields. It then checks the caller's ID and old key
' against that row, posts a signed request through CallUrl and, on a "Success" reply, writes the
' new key back to the table. savepdf writes one pipe-separated line per customer row to a
' timestamped text file and returns that file's path. showreport loads the letter_logo image into
' the report watermark through gc_dbconnectstring, which only changeBSEPassword assigns here, so
' that call must run first on the same instance.
Imports System.IO
Imports System.Configuration
Imports CCMService.Common
Imports CCMService.DAL

Partial Public Class DataService
    Implements IDataService

#Region "Partial class "


    ''' <summary>
    ''' Connection details decrypted from app settings; the assembled string in gc_dbconnectstring
    ''' is reused by showreport.
    ''' </summary>
    Private gc_dbserverip As String
    Private gc_dbusername As String
    Private gc_dbpassword As String
    Private gc_dbconnectstring As String

    ''' <summary>
    ''' Values copied from the first row of ccm_Client360Login. They stay on the instance between
    ''' calls, so a later call that finds no row keeps the earlier values.
    ''' </summary>
    Private gc_ccmuserid As String
    Private gc_decryptaccessid As String
    Private gc_decryptseckey As String
    Private gc_BseAdminCode As String
    Private gc_decryptapikey As String




#End Region

#Region "360 API Library"

#Region "360 Change Password"
    ''' <summary>
    ''' Returns "Success", "Change Status=" plus the remote message, a mismatch message, an
    ''' exception message if response handling fails, or "" if setup fails. If the reply parses to
    ''' zero rows, the function falls through and returns Nothing.
    ''' </summary>
    Public Function changeBSEPassword(p_userid As String, p_oldpassword As String, p_newpassword As String) As String Implements IDataService.changeBSEPassword
        Dim dt As New DataTable
        Dim cn360 As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
        Try
            Dim ls_dbserverip As String = ConfigurationManager.AppSettings("DBServerIP")
            Dim ls_dbusername As String = ConfigurationManager.AppSettings("DBUsername")
            Dim ls_dbpassword As String = ConfigurationManager.AppSettings("DBPassword")

            ' Each setting is passed through Decrypt before use, so the config holds only encoded
            ' values.
            gc_dbserverip = Decrypt(ls_dbserverip)
            gc_dbusername = Decrypt(ls_dbusername)
            gc_dbpassword = Decrypt(ls_dbpassword)

            cn360 = New Oracle.ManagedDataAccess.Client.OracleConnection
            gc_dbconnectstring = "Data Source=" & gc_dbserverip & ";user id=" & gc_dbusername & ";password=" & gc_dbpassword & ";enlist=true;min pool size=2;max pool size=50;"
            cn360 = New Oracle.ManagedDataAccess.Client.OracleConnection(gc_dbconnectstring)
            cn360.Open()
            ' The open connection is also registered in moCallConnections, but the Finally block
            ' below still disposes it when the call ends.
            moCallConnections.Add(cn360)

            Dim psql As String = ""
            Dim ldt_360login As New DataTable

            psql = "select KeyValue_AccessID,KeyValue_SecretKey,KeyValue_API_Key,BSEAdminCode,CCMUserID from ccm_Client360Login"

            psql += ""
            ' A random value is appended to the query text before EncryptSql and logging.
            RandomNum = Rnd()
            psql = psql + "," + RandomNum
            Logger.WriteLog(LogCategory.Information, "SQLQuerystring:" & psql)
            psql = CommonCryptoEngine.EncryptSql(psql, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            ldt_360login = GetDataTable_Auto(psql, gc_dbconnectstring)

            ' Only the first row is read. With no rows, the fields keep their previous values or
            ' stay Nothing, and Nothing.Trim() at the check below throws into the outer Catch,
            ' which returns "".
            If ldt_360login IsNot Nothing AndAlso ldt_360login.Rows.Count > 0 Then
                gc_ccmuserid = ldt_360login.Rows(0).Item("CCMUserID").ToString().Trim()
                gc_decryptaccessid = ldt_360login.Rows(0).Item("KeyValue_AccessID").ToString().Trim()
                gc_decryptseckey = ldt_360login.Rows(0).Item("KeyValue_SecretKey").ToString().Trim()
                gc_BseAdminCode = ldt_360login.Rows(0).Item("BSEAdminCode").ToString().Trim()
                gc_decryptapikey = ldt_360login.Rows(0).Item("KeyValue_API_Key").ToString().Trim()
            End If

            Dim passKey = gc_BseAdminCode
            Dim param As New DataSet
            Dim ActionName As String = ""
            Dim paySql As New DataSet

            ' The checks are joined with Or rather than OrElse, so all four Trim calls run and any
            ' Nothing argument raises an exception instead of this message.
            If gc_ccmuserid.Trim() = "" Or p_userid.Trim() = "" Or p_oldpassword.Trim() = "" Or p_newpassword.Trim() = "" Then
                Throw New Exception("One or more required parameters are empty.")
            End If

            ' The caller's user ID must equal the stored access ID, and the old password must
            ' equal the stored secret key, before any remote call is made.
            If gc_decryptaccessid.Trim() <> p_userid.Trim() Then
                Return "Access ID does not match." & " : " & p_userid
            End If

            If gc_decryptseckey.Trim() <> p_oldpassword.Trim() Then
                Return "Secret Key does not match."
            End If

            Dim PassKey1 As String = gc_ccmuserid
            Dim UserID As String = p_userid
            ' Only the old password is MD5-hashed for the comma-joined body. The new one travels
            ' only inside the JSON payload.
            Dim Password As String = MD5Encrypt(p_oldpassword)
            Dim API_Key As String = gc_decryptapikey

            Dim JsonData As String = String.Empty
            Dim dt1 As New DataTable
            ' The JSON payload is escaped by EscapeJsonText so quotes or backslashes in either
            ' password cannot break its structure.
            Dim paramToSend As String = "{ ""oldPassword"":""" & EscapeJsonText(p_oldpassword) & """ ,  ""newPassword"":""" & EscapeJsonText(p_newpassword) & """}"
            ' The SHA-256 checksum of the exact payload is RSA-encrypted with the stored API key,
            ' so the payload must not change after this point.
            Dim Checksum As String = SHA256Encode(paramToSend)

            Dim FinalKey As String = RSAEncrypt(API_Key, Checksum)

            Dim body As String = passKey + "," + UserID + "," + Password + "," + FinalKey

            ' The stored CCM user ID plus "?" is passed as the first argument, with
            ' "Change_Password" as the action name.
            Dim resData = CallUrl(PassKey1 + "?", "", paramToSend, "Change_Password", body)
            JsonData = "" + resData + ""

            Try
                dt = JsonStringToDataTable(JsonData)
                If dt.Rows.Count > 0 Then
                    Dim FinalKey1 As String = dt.Rows(0).Item("FinalKey").ToString().Trim()
                    Dim Msg As String = dt.Rows(0).Item("Msg").ToString().Trim()

                    ' Only the literal FinalKey value "Success" counts as accepted. Any other
                    ' value returns the Msg column to the caller.
                    If FinalKey1 = "Success" Then

                        ' Single quotes are doubled for the SQL literal. The update has no WHERE
                        ' clause, so every row of ccm_Client360Login receives the new key.
                        Dim ssql = "update ccm_Client360Login set KeyValue_SecretKey='" & p_newpassword.Replace("'", "''") & "'"
                        Try
                            Dim l_int As Integer = gcconnection.LD_ExecuteQuery_Async(ssql, cn360)
                        Catch ex As Exception
                            WriteLog(LogCategory.Error, "Upate portal binary:" & p_userid & " : " & ex.Message & ":" & ex.StackTrace)
                            Return ex.Message
                        End Try


                        Return "Success"
                    Else
                        Return "Change Status=" + dt.Rows(0).Item("Msg").ToString().Trim()
                    End If

                End If

            Catch ex As Exception
                WriteLog(LogCategory.Error, "insert error:" & ex.Message & ":" & ex.StackTrace)

                Return ex.Message
            End Try
        Catch ex As Exception
            WriteLog(LogCategory.Error, "insert error:" & ex.Message & ":" & ex.StackTrace)

            Return ""
        Finally
            If cn360 IsNot Nothing Then cn360.Dispose()
        End Try
    End Function

    Private Shared Function EscapeJsonText(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In value
            Select Case c
                Case """"c
                    sb.Append("\""")
                Case "\"c
                    sb.Append("\\")
                Case Else
                    If AscW(c) < 32 Then
                        sb.Append("\u" & AscW(c).ToString("x4"))
                    Else
                        sb.Append(c)
                    End If
            End Select
        Next
        Return sb.ToString()
    End Function
#End Region

#End Region


#Region "Save pdf to emailattach"
#End Region


    ''' <summary>
    ''' Returns the full path of the written text file. When dt has no rows, the file is still
    ''' created but nothing is written, and the function returns Nothing. Only dt, mcbroktype,
    ''' defaultfirm, Financialyear and mcLocalOutPutFolder are read.
    ''' </summary>
    Public Function savepdf(ds As DataSet, dt As DataTable, ByVal lcfirm As String, ByVal lcfromdate As String, ByVal lctodate As String, ByVal defaultfirm As String,
                            ByVal Financialyear As String, mcLocalOutPutFolder As String, ByVal mcbroktype As String, ByVal usrid As String, ByVal usrpass As String, ByVal datastring As String) As String

        Dim mcfilename As String
        Dim fichier_log As String = String.Empty
        Dim lcline As String = String.Empty
        Dim mcString As String
        Dim w_file As StreamWriter
        Dim mn_stcount As Integer

        Dim mnstartval As Integer
        Dim mnloopval As Integer


        Dim propertyAlreadySet As Boolean = False

        WriteLog(LogCategory.Information, "11333735")


        If mcbroktype = "Form A" Then
            Dim yy As String = "Form A_Report_List"
            ' The timestamp, down to the second, gives each run its own file name. Any existing
            ' file with that name is deleted first.
            fichier_log = yy + Now.ToString("_dd-MM-yyyy_HH-mm-ss") + ".txt"

        Else
            Dim yy As String = "Form A_non_by_ Directly_Debited"

            fichier_log = yy + Now.ToString("_dd-MM-yyyy_HH-mm-ss") + ".txt"

        End If
        mcString = String.Empty

        mcString = mcLocalOutPutFolder + "\" + fichier_log
        If File.Exists(mcString) Then
            File.Delete(mcString)
        End If

        w_file = New StreamWriter(mcString, True)
        Try
        ' Strips the file name to leave the folder path with its trailing backslash; it prefixes
        ' each customer's .pdf path in the output lines.
        mcfilename = Mid(mcString, 1, Len(mcString) - Len(fichier_log))

        If dt.Rows.Count > 0 Then
            mn_stcount = 0

            ' The batch size is about a tenth of the row count. CInt uses banker's rounding, so 25
            ' rows gives 2.5, which rounds to 2, and 5 rows gives 0, which is raised to 1.
            mn_stcount = CInt(dt.Rows.Count / 10)

            If mn_stcount = 0 Then
                mn_stcount = 1
            End If
            For mnstartval = 0 To dt.Rows.Count - 1 Step mn_stcount
                Dim ldst As New DataTable
                Dim lcnewtakecnt As Integer = mn_stcount
                ' The last batch is shortened to the rows that remain. With 25 rows and size 2,
                ' the start at 24 takes 1 row.
                If mnstartval + mn_stcount > dt.Rows.Count Then
                    lcnewtakecnt = dt.Rows.Count - mnstartval

                End If

                ldst = dt.AsEnumerable().Skip(mnstartval).Take(lcnewtakecnt).CopyToDataTable()
                Dim ltasklist As New List(Of Task)
                For i As Integer = 0 To ldst.Rows.Count - 1
                    ' Each task only logs the batch size and its row index. Task.WaitAll makes
                    ' each batch finish before the next starts.
                    ltasklist.Add(Task.Factory.StartNew(Sub(rowno)

                                                            Logger.WriteLog(LogCategory.Information, "row count:" & ldst.Rows.Count & " :row number:" & rowno & " schemename: " & " :Reporting Date:")


                                                        End Sub, i))

                Next
                Task.WaitAll(ltasklist.ToArray())

            Next
            ' Lines are written in row order on the calling thread, separately from the batched
            ' tasks above.
            For mnloopval = 0 To dt.Rows.Count - 1

                Dim lccustcode As String = ""
                Dim lccustname As String = ""
                Dim lcpanno As String = ""
                Dim lcbankname As String = ""
                Dim lcbankid As String = ""
                Dim lcaccno As String = ""
                Dim lcacctype As String = ""


                lccustcode = dt.Rows(mnloopval).Item("ordercode").ToString.Trim
                lccustname = dt.Rows(mnloopval).Item("ordername").ToString.Trim
                lcpanno = dt.Rows(mnloopval).Item("order_pan").ToString.Trim

                lcbankname = dt.Rows(mnloopval).Item("bankname").ToString.Trim()

                lcaccno = dt.Rows(mnloopval).Item("bankaccount").ToString.Trim
                lcacctype = dt.Rows(mnloopval).Item("accounttype").ToString.Trim()

                lcbankid = dt.Rows(mnloopval).Item("bankid").ToString.Trim


                If mcbroktype = "Form A" Then
                    ' The two branches differ only in the sixth field, "Form A" or "Form A Non
                    ' digital". Each line ends with a semicolon.
                    lcline = "FORMA|" & defaultfirm & "|" & Financialyear & "|" & lccustname & "|" & lcbankid & "|Form A|" & Now.ToString("dd/MM/yyyy") & "|Path:" & mcfilename & lccustname & ".pdf|Bank:" & lcbankname & "|Acc:" & lcaccno & "|" & lcacctype & "|" & lcpanno & ";"
                Else
                    lcline = "FORMA|" & defaultfirm & "|" & Financialyear & "|" & lccustname & "|" & lcbankid & "|Form A Non digital|" & Now.ToString("dd/MM/yyyy") & "|Path:" & mcfilename & lccustname & ".pdf|Bank:" & lcbankname & "|Acc:" & lcaccno & "|" & lcacctype & "|" & lcpanno & ";"
                End If

                w_file.WriteLine(lcline)

            Next

            w_file.Close()

            WriteLog(LogCategory.Information, "file create :" & mcString)
            savepdf = mcString


        End If
        Finally
            w_file.Close()
        End Try

    End Function

    ''' <summary>
    ''' Any exception is swallowed, so a failed lookup or write leaves the report without a
    ''' watermark and gives no signal to the caller.
    ''' </summary>
    Public Sub showreport(ByVal loreport As DevExpress.XtraReports.UI.XtraReport, mncreatedoc As Integer, gcLocalOutPutFolder As String)

        Try

            Dim mctitle As String
            Dim connectstring1 As String
            Dim dt As New DataTable
            Dim dt_array_stream As Byte()


            connectstring1 = ""
            mctitle = ""


            Dim fstream As FileStream
            ' Opening with FileMode.Create and closing at once leaves an empty Logo.png, replacing
            ' any earlier file before the new bytes are written.
            fstream = New FileStream(gcLocalOutPutFolder & "\Logo.png", FileMode.Create, FileAccess.Write)
            fstream.Close()

            connectstring1 = ""
            connectstring1 += "SELECT * FROM ccm_signature where signature_type='letter_logo'"
            RandomNum = Rnd()
            connectstring1 = connectstring1 + "," + RandomNum
            Logger.WriteLog(LogCategory.Information, "SQLQuerystring:" & connectstring1)

            connectstring1 = CommonCryptoEngine.EncryptSql(connectstring1, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            Logger.WriteLog(LogCategory.Information, "EncryptedQuerystring:" & connectstring1)

            dt = GetDataTable_Auto(connectstring1, gc_dbconnectstring)

            ' The image is used only when at least one letter_logo row exists and its photofile
            ' column is not DBNull. Only the first row is read.
            If dt.Rows.Count > 0 Then

                If IsDBNull(dt.Rows(0).Item("photofile")) = False Then

                    dt_array_stream = dt.Rows(0).Item("photofile")

                    fstream = New FileStream(gcLocalOutPutFolder & "\Logo.png", FileMode.OpenOrCreate, FileAccess.Write)
                    fstream.Write(dt_array_stream, 0, dt_array_stream.Length)
                    fstream.Close()

                    Dim strfilename1 As String = gcLocalOutPutFolder & "\Logo.png"

                    ' The watermark is loaded from the file written just above, so the file is
                    ' deleted only after this call.
                    CType(loreport.Watermark, DevExpress.XtraPrinting.Drawing.Watermark).RestoreFromXml(gcLocalOutPutFolder & "\Logo.png")

                    If IO.File.Exists(strfilename1) Then

                        Kill(strfilename1)
                    End If
                End If
            End If

            loreport = Nothing
        Catch ex As Exception
        End Try

    End Sub


End Class

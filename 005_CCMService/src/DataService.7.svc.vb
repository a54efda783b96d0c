' Generates a CDSL batch file for one depository id and moves it through an FTP, folder-copy and
' zip pipeline before handing it to ProcessCDSLUpload. An Oracle connection string is built from
' decrypted app settings, and a voucher query fills shared g_ globals with depository and FTP
' details. A stored script is then run with a positional parameter list built from those globals.
' Its pipe-delimited result gives the file name that is downloaded, checked, copied into a
' per-file folder with any related FTP files, zipped and recorded. The globals must be filled
' before the parameter list and FTP paths are built, and every early exit calls CloseConnection
' before returning.
Imports System.ServiceModel
Imports System.ServiceModel.Web
Imports System.Web
Imports System.IO
Imports System.IO.Compression
Imports System.Threading
Imports CCMService.DAL
Imports System.Data.SqlClient
Imports System.Configuration
Imports CCMService.Common
Imports LDM_CCM.ifaceVBSCrypto
Imports System.Web.Script.Serialization
Imports CCMService.Entity
Imports CCMService.Core
Imports CCMService.Authentication.Authentication
Imports LDFileManager
Imports System.Text
Imports CCMService.Common.Utilities
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Xml.Serialization
Imports Oracle.ManagedDataAccess.Client
Imports IMPSService
Imports TORVEDOR
Imports CCMService.Common.CommonCryptoEngine
Imports System.Security.Cryptography
Imports System.Security
Imports ChilkatDotNet4

Partial Public Class DataService
    Implements IDataService

    ''' <summary>
    ''' Returns the success code only when ProcessCDSLUpload reports success; every other path
    ''' returns a failure string, either built from the script result or file name or the plain
    ''' failure code from the outer Catch.
    ''' </summary>
    Public Function UploadCDSLBatch(p_dpid As String) As String Implements IDataService.UploadCDSLBatch
        ' Created before the Try so the outer Catch can always hand a connection object to
        ' CloseConnection, even when the failure happens before Open.
        Dim l_db As New OracleConnection

        Const m_ctx As String = "DataService.UploadCDSLBatch:"
        Const m_conn_ctx As String = "DataService.UploadCDSLBatch"
        Const p_SCRIPT_ID_STR As String = "SCRIPT_ID"

        g_ModuleName = ""
        g_ProcessName = ""
        ' Passed to CloseConnection on every failure path, so it holds whatever serial has been
        ' worked out by the time the failure happens: empty at first, then set from the schedule
        ' id, then from its last five characters.
        Dim ls_file_serial As String = ""
        Try
            WriteLog(LogCategory.SqlExecute, m_ctx + " CDSLBatch Generation")
            Dim SETTING_USERNAME As String = ConfigurationManager.AppSettings("IMPS_FTP_Username")
            Dim SETTING_PASSWORD As String = ConfigurationManager.AppSettings("IMPS_FTP_Password")
            Dim SETTING_HOSTNAME As String = ConfigurationManager.AppSettings("IMPS_FTP_Server")

            g_encrypted_db_user = Decrypt(SETTING_USERNAME)
            g_encrypted_db_password = Decrypt(SETTING_PASSWORD)
            g_encrypted_db_hostname = SETTING_HOSTNAME

            ' The connection string is kept in a global because GetDataTable_Auto and
            ' ExecuteProcedure_Async below take it rather than the open l_db connection.
            g_ConnectionString = "User Id=" + g_encrypted_db_user + ";Password=" + g_encrypted_db_password + ";Data Source=" + g_encrypted_db_hostname + ";Connection Timeout=2000"
            l_db = New OracleConnection(g_ConnectionString)
            l_db.Open()
            Dim lc_query As String = String.Empty
            Dim ltable As New DataTable

            lc_query = "select sx.UPLOAD_DT upload_dt,sx.UPLOAD_LINK_SETUMIN link_sxno,sx.UPLOAD_LINK_COLL link_sxlotno,sx.LDCAPPROVAL delivery_blocked_transfer,sx.AUTH_DT Archival_approval,	"
            lc_query += "exp.AUTH_DT valuation_approval,	"
            lc_query += "sx.TRANTYPE ecm_trantype, "
            lc_query += "'1' rqst_type,exp.total_value request_value,exp.portfolio_id portfio_no,pr.trustee_name port_name,pr.trustee_address port_address,"
            lc_query += "exp.rqst_id chittal_no,exp.port_amc amc,exp.port_nri nri,'a' sign_reg,'1' asset_reg,exp.SURRENDER_TYPE surrender_type,	"
            lc_query += "map.AUTH_SETTLEMENT_NO valuation_rslt,exp.AUTH_DT rqst_dt,	"
            lc_query += "exp.totqty_value settlement_no,exp.tqty tot_units_request,	"
            lc_query += "exp.totqty_value tot_units_pool,	"
            lc_query += "	'18'  npa_type_nic,	"
            lc_query += "sx.REJECT_AUTHORISED_BY reject_authorised_yn,sx.REJECT_AUTH_DT reject_auth_date,sx.REJECT_REASON reject_reason,sx.EXPLREF txn_no,	"
            lc_query += "exp.LINK_SETTLEMENT_NO settlement_no_dp	"
            lc_query += "from voucher sx	"
            lc_query += "left outer join  portfolio_exp exp on (exp.BRANCH_CODE = sx.UPLOAD_LINK_BRANCH And exp.LEDGER_VOUCHER_NO = sx.UPLOAD_LINK_COLL	)"
            lc_query += " left outer join portfolio pr on (pr.portfolio_id=exp.portfolio_id and pr.deleted_ind=0)	"
            lc_query += " left outer join EXP_TXN_MAP_CONFIG map 	"
            lc_query += " on (map.ECM_TXN_TYPE = sx.TRANTYPE and NVL(map.SURRENDER_TYPE,'#') = NVL(exp.SURRENDER_TYPE,'#') and map.DELETED_IND=0)	"
            lc_query += " where sx.DEL_REC_FLG = 0 and sx.REFCODE = 150011 And sx.STATUS in (7,70) and sx.UPLOAD_LINK_BRANCH<>'IL000' and sx.PROCESS_ID is null ORDER BY sx.UPLOAD_LINK_SETUMIN,sx.UPLOAD_LINK_COLL,exp.rqst_id"

            ' Appending a random number after "--" makes it an Oracle line comment, so each query
            ' text differs without changing the result set.
            RandomNum = Rnd()
            lc_query = lc_query + " --" + RandomNum
            Logger.WriteLog(LogCategory.SqlExecute, "Need to get settlement details " + lc_query)
            lc_query = EncryptSql(lc_query, m_conn_ctx)
            ltable = GetDataTable_Auto(lc_query, g_ConnectionString)
            ' The globals are assigned only when rows come back; with no rows they keep whatever
            ' values an earlier call left, and the later Address2 and FTP logic uses those.
            If ltable IsNot Nothing AndAlso ltable.Rows.Count > 0 Then
                g_DepositoryCode = ltable.Rows(0)("dp_code").ToString().Trim()
                g_DepositoryParticipantCode = ltable.Rows(0)("depository_participantCode").ToString().Trim()
                g_DepositoryParticipantName = ltable.Rows(0)("depository_participantName").ToString().Trim()

                g_DepositoryCode_dpid = ltable.Rows(0)("dp_dpid").ToString().Trim()
                g_DepositoryParticipantCode_clientid = ltable.Rows(0)("depository_participantCode_clientid").ToString().Trim()
                g_DepositoryParticipantName_dpid = ltable.Rows(0)("DP_NAME_DPID").ToString().Trim()
                g_DepositoryParticipantAddress1 = ltable.Rows(0)("DEPOSITORY_PARTICIPANT_ADDRESS1").ToString().Trim()
                g_DepositoryParticipantAddress2 = ltable.Rows(0)("DEPOSITORY_PARTICIPANT_ADDRESS2").ToString().Trim()

                g_DepositoryParticipantAddress3 = ltable.Rows(0)("DEPOSITORY_PARTICIPANT_ADDRESS3").ToString().Trim()
                g_DepositoryParticipantCity = ltable.Rows(0)("DEPOSITORY_PARTICIPANT_CITY").ToString().Trim()

                g_FTP_Address_cdsl = ltable.Rows(0)("cdsl_ftp_address").ToString().Trim()
                g_FTP_Username_cdsl = ltable.Rows(0)("cdsl_ftp_username").ToString().Trim()
                g_FTP_Password_cdsl = ltable.Rows(0)("cdsl_ftp_password").ToString().Trim()
                g_FTP_Dest_Folder_cdsl = ltable.Rows(0)("cdsl_ftp_destination_folder").ToString()

                ' IIf evaluates both branches and returns Object, so the flag becomes True only on
                ' an exact match with _COMPARE_MATCH_YES.
                g_REJECT_AUTHORISED_YN_CDSL = IIf(ltable.Rows(0)("REJECT_AUTHORISED_YN").ToString() = _COMPARE_MATCH_YES, True, False)
                g_LDCAPPROVAL_CDSL = IIf(ltable.Rows(0)("LDCAPPROVAL").ToString() = _COMPARE_MATCH_YES, True, False)

            End If

            g_ProcessName = ""
            ' Working folder for this batch type; it is created on demand so the later per-file
            ' subfolder and zip steps have a parent.
            Dim ls_listener_absolute_path As String = ConfigurationManager.AppSettings("LISTENER_ABSOLUTE_PATH") + "Temp_CDSL"

            If Not Directory.Exists(ls_listener_absolute_path) Then
                Directory.CreateDirectory(ls_listener_absolute_path)
            End If

            ' Single quotes in p_dpid are doubled so the value stays inside the SQL string
            ' literal.
            Dim lc_querysched1 As String = "select * from report_schedule_truncate  where REFCODE = '" + Replace(p_dpid, "'", "''") + "'"

            RandomNum = Rnd()
            lc_querysched1 = lc_querysched1 + " --" + RandomNum
            Logger.WriteLog(LogCategory.SqlExecute, "Need to get settlement details " + lc_querysched1)
            lc_querysched1 = EncryptSql(lc_querysched1, m_conn_ctx)

            Dim ltable1 As DataTable = GetDataTable_Auto(lc_querysched1, g_ConnectionString)

            ' If the schedule lookup returns no rows, Rows(0) throws and the outer Catch returns
            ' the failure code; the last_sno value is passed to the script as text.
            Dim lnintCount As Int32 = ltable1.Rows(0)("last_sno")

            ' The script reads these values by position, so their order must be kept when adding
            ' or removing entries.
            Dim parameters As New ArrayList
            With parameters
                .Add("SP")
                .Add("EXP")
                .Add("ECM")
                .Add("" & lnintCount)
                .Add("ASCII")
                .Add("N")
                ' Address2 is cut to its first six characters when its trimmed length is at least
                ' six; for example, "12345678" gives "123456", while a shorter value is passed
                ' whole.
                If g_DepositoryParticipantAddress2.Trim() <> "" Then
                    If Not (g_DepositoryParticipantAddress2.Trim().Length < 6) Then
                        .Add("" + g_DepositoryParticipantAddress2.Substring(0, 6))
                    Else
                        .Add("" + g_DepositoryParticipantAddress2)
                    End If
                Else
                    .Add("" + g_DepositoryParticipantAddress2.Trim())
                End If
                .Add("" + p_dpid)
                .Add("")
                .Add("" + g_ProcessName)
                .Add("")
                .Add("")
                .Add("")
                .Add("" & 1)
                .Add("")
            End With

            Dim p_Result As String = ""
            p_Result = ExecuteProcedure_Async(p_SCRIPT_ID_STR, parameters, 1, g_ConnectionString, True)
            WriteLog(LogCategory.UserRequest, m_ctx + " CDSL File generation Proc: " + p_Result)
            ' A result shorter than two characters makes Substring throw, which reaches the outer
            ' Catch instead of this branch.
            If p_Result.Substring(0, 2) <> _COMPARE_MATCH_S Then
                WriteLog(LogCategory.UserRequest, m_ctx + " Error generating CDSL File: " + p_Result)
                CloseConnection(ls_file_serial, l_db)
                Return _COMPARE_MATCH_F + p_Result
            End If

            Dim ls_st_index As Integer
            Dim ls_end_index As Integer
            Dim ls_schid_string As Integer
            Dim ls_temp_string As String = ""
            Dim ls_ftp_option As String = ""
            ' The result is parsed as pipe-separated fields. For "AB|F001|NODATA|", st_index = 3,
            ' end_index = 8 − 3 = 5, and schid_string = 15 − 8 = 7, so the third field is
            ' Mid(p_Result, 9, 6) = "NODATA".
            ls_st_index = InStr(p_Result, "|", Microsoft.VisualBasic.CompareMethod.Binary)

            ls_end_index = InStr(ls_st_index + 1, p_Result, "|", Microsoft.VisualBasic.CompareMethod.Binary) - ls_st_index

            ls_schid_string = InStr(ls_st_index + ls_end_index + 1, p_Result, "|", Microsoft.VisualBasic.CompareMethod.Binary) - (ls_st_index + ls_end_index)
            ls_temp_string = Trim(Mid(p_Result, ls_st_index + ls_end_index + 1, ls_schid_string - 1))

            ' NODATA in the third field means the script ran but produced no file, so the method
            ' stops before any FTP work.
            If ls_temp_string = "NODATA" Then
                WriteLog(LogCategory.UserRequest, m_ctx + " Error end procedure no CDSL File: ")
                CloseConnection(ls_file_serial, l_db)
                Return _COMPARE_MATCH_F + " Error end procedure no CDSL File: "
            End If

            ' The second field is the schedule id that names the generated file; in the example
            ' above, Mid(p_Result, 4, 4) gives "F001".
            Dim lsSchId As String = Trim(Mid(p_Result, ls_st_index + 1, ls_end_index - 1))

            ls_file_serial = lsSchId.Substring(lsSchId.IndexOf("") + 1)

            WriteLog(LogCategory.UserRequest, m_ctx + " CDSL File generation Successful. Getting Filename: " + ls_file_serial)

            Dim ls_ftp_base As String = String.Empty
            Dim ls_remote_file As String = String.Empty
            Dim ls_local_file As String = String.Empty
            ' With no destination folder, or a folder set to NODATA, files are taken from the FTP
            ' address itself; otherwise the address, with trailing slashes removed, is joined to
            ' the folder.
            If g_FTP_Dest_Folder_cdsl.Trim() = "" Or g_FTP_Dest_Folder_cdsl = "NODATA" Then
                ls_ftp_base = Trim(g_FTP_Address_cdsl)
            Else
                ls_ftp_base = Trim(g_FTP_Address_cdsl).TrimEnd("/"c) + "" + g_FTP_Dest_Folder_cdsl.Trim() + ""
            End If
            ls_remote_file = ls_ftp_base + lsSchId
            ls_local_file = ConfigurationManager.AppSettings("LISTENER_ABSOLUTE_PATH") + "" + lsSchId

            Try
                ' The download and remote delete are skipped when the remote and local paths match
                ' case-insensitively; any FTP exception returns early with the schedule id in the
                ' message.
                If UCase(ls_remote_file) <> UCase(ls_local_file) Then
                    WriteLog(LogCategory.SqlExecute, "" + ls_remote_file + "" + ls_local_file)
                    FtpDownloadExpFile(ls_remote_file, ls_local_file)
                    FTPDeleteFile(ls_remote_file)
                End If
            Catch exDownload As Exception
                WriteLog(LogCategory.UserRequest, "" + lsSchId + "")
                WriteLog(LogCategory.SqlExecute, "")
                CloseConnection(ls_file_serial, l_db)
                Return "" + lsSchId + ""
            End Try

            Dim ls_file_name As String = ""
            Dim ls_zip_source As String = ""
            Dim ls_zip_name As String = ""
            Dim ls_zip_path As String = ""
            File.Copy(ls_local_file, ls_local_file + "")
            WriteLog(LogCategory.UserRequest, "")
            ' A failed CheckDownloadedFile check stops processing before any folder or zip work.
            If Not CheckDownloadedFile(ls_local_file) Then
                WriteLog(LogCategory.UserRequest, "" + lsSchId + "")
                CloseConnection(ls_file_serial, l_db)
                Return "" + lsSchId + ""
            End If
            WriteLog(LogCategory.UserRequest, "")
            Thread.Sleep(5000)
            ' Only the last name from GetFiles survives the loop, so when several files match, the
            ' outcome depends on the order the directory listing returns.
            Dim ls_files As String() = Directory.GetFiles(ConfigurationManager.AppSettings("LISTENER_ABSOLUTE_PATH"), lsSchId + "")
            WriteLog(LogCategory.SqlExecute, "" + ConfigurationManager.AppSettings("LISTENER_ABSOLUTE_PATH") + "" + lsSchId + "" & ls_files.Count())
            For Each ls_file As String In ls_files
                ls_file_name = Path.GetFileName(ls_file)
            Next
            ' The check runs again after the pause so that a missing or vanished file ends the run
            ' instead of producing an empty zip.
            If ls_file_name = "" Or Not File.Exists(ConfigurationManager.AppSettings("LISTENER_ABSOLUTE_PATH") + "" + ls_file_name) Then
                WriteLog(LogCategory.UserRequest, "" + ls_file_name)
                WriteLog(LogCategory.SqlExecute, "")
                CloseConnection(ls_file_serial, l_db)
                Return "" + ls_file_name
            End If

            ls_zip_source = ls_listener_absolute_path + "" + ls_file_name
            ls_zip_name = ls_file_name + ""
            ls_zip_path = ls_listener_absolute_path + "" + ls_file_name + ""
            WriteLog(LogCategory.SqlExecute, "" + ls_zip_source)
            WriteLog(LogCategory.SqlExecute, "" + ls_zip_name)
            WriteLog(LogCategory.SqlExecute, "" + ls_zip_path)

            Dim ls_copy_from As String = ConfigurationManager.AppSettings("LISTENER_ABSOLUTE_PATH") + "" + ls_file_name
            ' Each generated file gets its own subfolder under Temp_CDSL; that folder is what gets
            ' zipped, so related files must be copied into it first.
            If Not Directory.Exists(ls_listener_absolute_path + "" + ls_file_name) Then
                Directory.CreateDirectory(ls_listener_absolute_path + "" + ls_file_name)
            End If
            Dim ls_copy_to As String = ls_listener_absolute_path + "" + ls_file_name + "" + ls_file_name
            WriteLog(LogCategory.SqlExecute, "" + ls_copy_from)
            WriteLog(LogCategory.SqlExecute, "" + ls_copy_to)
            ' Overwrite is on, so a rerun for the same file name replaces the earlier copy in the
            ' subfolder.
            File.Copy(ls_copy_from, ls_copy_to, True)

            Dim ls_name_only As String = Replace(lsSchId, "", "")
            ' Substring throws if the schedule id is shorter than five characters, which sends the
            ' run to the outer Catch; PadLeft then keeps the search option at five digits.
            ls_file_serial = lsSchId.Substring(ls_name_only.Length - 5, 5)
            ls_ftp_option = "" + ls_file_serial.PadLeft(5, "0"c)

            ' GetFTPFileList receives the host, folder and credentials in encrypted form, so each
            ' value read from the voucher row is encrypted first.
            Dim ls_enc_host As String = CommonCryptoEngine.Encrypt(g_FTP_Address_cdsl, "")
            Dim ls_enc_folder As String = CommonCryptoEngine.Encrypt(g_FTP_Dest_Folder_cdsl, "")
            Dim ls_enc_user As String = CommonCryptoEngine.Encrypt(g_FTP_Username_cdsl, "")
            Dim ls_enc_pswd As String = CommonCryptoEngine.Encrypt(g_FTP_Password_cdsl, "")
            Dim la_ftp_files As ArrayList = GetFTPFileList(ls_ftp_option, "", ls_enc_host, ls_enc_folder, ls_enc_user, ls_enc_pswd, "")
            WriteLog(LogCategory.SqlExecute, "" + ls_ftp_option + "" & la_ftp_files.Count)
            ' Finding no related files on the server is treated as a failure, even though the main
            ' file has already been downloaded and copied.
            If la_ftp_files.Count = 0 Then
                WriteLog(LogCategory.SqlExecute, "" + ls_file_name)
                WriteLog(LogCategory.SqlExecute, "")
                CloseConnection(ls_file_serial, l_db)
                Return "" + ls_file_name
            End If

            ' Each listed file is downloaded, removed from the server, copied into the per-file
            ' subfolder and then deleted locally; afterwards g_CDSLFileName holds the last name
            ' processed.
            For ln_index As Integer = 0 To la_ftp_files.Count - 1
                g_CDSLFileName = la_ftp_files(ln_index).ToString()
                ls_remote_file = ls_ftp_base + g_CDSLFileName
                ls_local_file = ConfigurationManager.AppSettings("LISTENER_ABSOLUTE_PATH") + "" + g_CDSLFileName
                FtpDownloadExpFile(ls_remote_file, ls_local_file)
                FTPDeleteFile(ls_remote_file)
                ls_copy_from = ConfigurationManager.AppSettings("LISTENER_ABSOLUTE_PATH") + "" + g_CDSLFileName
                ls_copy_to = ls_listener_absolute_path + "" + ls_file_name + "" + g_CDSLFileName
                File.Copy(ls_copy_from, ls_copy_to, True)
                File.Delete(ls_copy_from)
            Next

            Dim lo_archive As New Entity.Archive()
            ' The per-file subfolder, now holding the main file and its related files, is
            ' compressed into the zip path used by the upload step.
            lo_archive.AddToArchive(ls_zip_path, ls_zip_source, CompressionLevel.Optimal, False)
            ' Val reads leading digits and ignores the rest, so "00042" becomes 42 and a
            ' non-numeric serial becomes 0.
            Dim ln_file_serial As Integer = CInt(Val(ls_file_serial))
            Dim ls_update_sql As String = "" + ls_zip_name + ""
            ls_update_sql = ls_update_sql + "" & ln_file_serial & ""
            Try
                WriteLog(LogCategory.UserRequest, "" + ls_update_sql)
                ' This statement runs on the already open l_db connection, not through the
                ' connection string; if it throws, the run ends before the upload.
                gcconnection.LD_ExecuteQuery_Async(ls_update_sql, l_db)
            Catch exUpdate As Exception
                WriteLog(LogCategory.SqlExecute, "")
                CloseConnection(ls_file_serial, l_db)
                Return "" & 0
            End Try

            ' The upload step reuses the open connection and receives both the zip name and path;
            ' Item1 signals success and Item2 holds its message.
            Dim lt_upload As Tuple(Of Boolean, String) = ProcessCDSLUpload("", ln_file_serial.ToString(), p_dpid, l_db, ls_zip_name, ls_zip_path, "", ln_file_serial)
            If lt_upload.Item1 Then
                Return _COMPARE_MATCH_S
            End If
            CloseConnection(ls_file_serial, l_db)
            Return lt_upload.Item2
        Catch ex As Exception
            WriteLog(LogCategory.UserRequest, "CDSL proc errored: " + ex.Message + "" + ex.StackTrace)
            WriteLog(LogCategory.SqlExecute, "")
            CloseConnection(ls_file_serial, l_db)
            Return _COMPARE_MATCH_F
        End Try
    End Function
End Class

' Globals and members that the administration and utility screens (group D-admin-utilities) call and no file
' declares: each with only what its callers use.
Module AdminUtilitiesMembers
    ' frmFormInventory writes its procedure parameters as "name¥direction¥type¥value" and ends the output
    ' parameter's row with the same mark, as the other screens write "Oresult¥O¥C¥".
    Public gcFldDelimiter As String = "¥"
    Public gcRowDelimiter As String = "¥"

    ' frmwatermark's names for the login's database, user and password, the company, the help file and the
    ' folder its watermark file passes through; it sends its SQL as written (the value "0" would encrypt it
    ' with a random number after strDelim, for a server that decrypts).
    Public gstrReportPath As String = IO.Path.GetTempPath()
    Public gstrclientwithoutencrypt As String = "1"
    Public strDelim As String = ";"
    Public LoggedInTime As Single
    Public Function gstrORADB() As String
        Return gcDataString(0)
    End Function
    Public Function gstrDBuser() As String
        Return gcUserId
    End Function
    Public Function gstrDBpwd(ByVal index As Integer) As String
        Return gcUserPass
    End Function
    Public Function gstrCompany() As String
        Return gcIniCompanyCode
    End Function
    Public Function gstrCompanyName() As String
        Return gcCompanyName
    End Function
    Public Function gstrHelpFileName() As String
        Return gscHelpFile.TrimStart("\"c)
    End Function
    ' frmwatermark's error display and query: this program's CatchOperations and LD_DataTable (the reference
    ' receives the error text).
    Public Sub ComException(ByVal ex As Exception, ByVal frm As Form)
        CatchOperations(ex, frm)
    End Sub
    Public Function PassData(ByVal pcSql As String, ByVal pcDataString As String, ByVal pcUser As String, ByVal pcPassword As String,
                             ByRef pcReference As String, ByVal pcEncrypt As String) As DataTable
        Return LD_DataTable(pcSql, pcUser, pcPassword, pcDataString, pcReference)
    End Function
    ' frmwatermark's statements over the stored report watermark (db/121_admin_utilities.sql): read it, the
    ' quoted user that the upload ends with, whether one is stored, remove it, and store the new one (:IMAGE).
    Public Const strValWatermark As String = "SELECT REPORT FROM TBLREPORTWATERMARK"
    Public Const strReportWatermark As String = "SELECT CHR(39) || USER || CHR(39) FROM DUAL"
    Public Const strImageGallery As String = "SELECT CUPDATEDBY FROM TBLREPORTWATERMARK"
    Public Const strRemoveImage As String = "DELETE FROM TBLREPORTWATERMARK"
    Public Const strUploadImage As String = "INSERT INTO TBLREPORTWATERMARK (REPORT, CUPDATEDBY) VALUES (:IMAGE, "

    ' frmMenuSec's names: its message titles and screen states, the builders' connection and the query types it
    ' hands on, the folder its rights file is written to, the login, the company condition that the user
    ' query ends with (this program keeps one company, so every row) and the result code of a saved call.
    Public gc_DIALOG_MESSAGE_TITLE As String = "ZENSATRO "
    Public gc_MSG_SDES As String = "ZENSATRO "
    Public Const gc_SCREEN_STATE_ADD As String = "A"
    Public Const gc_SCREEN_STATE_EDIT As String = "E"
    Public Const gc_SP_RESULT_OK As String = "99"
    Public Const gc_nModId_MENUSEC As Integer = 1
    Public gUserSession As String = "0"
    Public gcDbProvider As String = "Oracle"
    Public gcQueryTypes() As String = {"Text"}
    Public gSQLString As String = ""
    Public gParamValues() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "1 = 1"}
    Public ReadOnly Property gDbConnection As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Public ReadOnly Property gTextFilePath As String
        Get
            Return gcLocalOutPutFolder
        End Get
    End Property
    Public ReadOnly Property gUsercode As String
        Get
            Return gcUserId
        End Get
    End Property
    ' Its query, procedure call ("name=value" fields, the procedure named with its schema), file transfer and
    ' error display: this program's LD_DataTable, CRFn_Execute_SQL_Queries, Ftptransfer and CatchOperations.
    Public Function LD_ExecuteQuery(ByVal pcSql As String, ByVal poConnection As Object, ByVal pcProvider As String,
                                    ByVal pcQueryType As String, ByRef pcError As String, ByVal pcSession As String) As DataTable
        Return LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), pcError)
    End Function
    Public Function LD_ExecuteStoredProc(ByVal pcProcName As String, ByVal paFields As ArrayList, ByVal poConnection As Object,
                                         ByVal pcProvider As String, ByVal pcQueryType As String, ByVal pnCalledFrom As Long) As String
        Dim lcParts = pcProcName.Split("."c)
        Return CRFn_Execute_SQL_Queries(lcParts(1), paFields, lcParts(0), "", False, pnCalledFrom)
    End Function
    Public Function WriteAllTextToFtpServer(ByVal pcPath As String, ByVal pcFileName As String) As Boolean
        Return Ftptransfer(pcPath, pcFileName)
    End Function
    Public Sub DBException(ByVal ex As Exception, ByVal frm As Form)
        CatchOperations(ex, frm)
    End Sub
End Module

Partial Module ModDataCall
    ' The caller that LD_ExecProcedure's last argument names: every screen hands 1, the client itself.
    Friend Enum ServerOperation
        LDCC = 1
    End Enum
End Module

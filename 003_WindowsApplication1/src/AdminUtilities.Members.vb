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
End Module

Partial Module ModDataCall
    ' The caller that LD_ExecProcedure's last argument names: every screen hands 1, the client itself.
    Friend Enum ServerOperation
        LDCC = 1
    End Enum
End Module

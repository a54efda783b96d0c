' Globals and members that the administration and utility screens call and no file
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

    ' frmDisplaySetting's names: the builders' connection and encryption flag, the login, the company condition,
    ' the three programs whose menus it shows (the names its result tables take), the user's right to each, the
    ' folder its files are written to and the terminal it saves from.
    Public strSerURLCCM As String = "0"
    Public Const GlobalBackOffice As String = "BackOffice"
    Public Const GlobalCDSL As String = "CDSL"
    Public Const GlobalNSDL As String = "NSDL"
    Public strBackOfficeRight As String = "Y"
    Public strCdslRight As String = "Y"
    Public strNsdlRight As String = "Y"
    Public ReadOnly Property intUcode As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Public ReadOnly Property ClsUserId As String
        Get
            Return gcUserId
        End Get
    End Property
    Public ReadOnly Property Usrpwd As String
        Get
            Return gcUserPass
        End Get
    End Property
    Public ReadOnly Property Returncon As String()
        Get
            Return gcDataString
        End Get
    End Property
    Public ReadOnly Property arrDbInfo As String()
        Get
            Return gParamValues
        End Get
    End Property
    Public ReadOnly Property strAppPath As String
        Get
            Return gcLocalOutPutFolder
        End Get
    End Property
    Public ReadOnly Property strTerminalId As String
        Get
            Return gcComputerName
        End Get
    End Property
    Public Sub ErrorMsg(ByVal ex As Exception, ByVal frm As Form)
        CatchOperations(ex, frm)
    End Sub
    ' Its lookup fill: the query's rows become the lookup's list, shown by their "name" column; gives the error text.
    Public Function FillLookUp(ByVal poLookUp As DevExpress.XtraEditors.LookUpEdit, ByVal pcSql As String, ByVal pcUser As String,
                               ByVal pcPassword As String, ByVal pcDataString As String, ByVal poTag As Object, ByVal pcFlag As String) As String
        Dim lcError As String = ""
        poLookUp.Properties.DataSource = LD_DataTable(pcSql, pcUser, pcPassword, pcDataString, lcError)
        poLookUp.Properties.DisplayMember = "name"
        poLookUp.Properties.ValueMember = "name"
        Return lcError
    End Function
End Module

Partial Module ModDataCall
    ' The caller that LD_ExecProcedure's last argument names: every screen hands 1, the client itself.
    Friend Enum ServerOperation
        LDCC = 1
    End Enum
End Module

' frmDisplaySetting's data calls: a table, a set of tables (one per query) and a procedure of "NAME=value"
' fields, through this program's LD_DataTable and LD_ExecProcedure.
Public Class clsGenrateDataset
    Public Shared Function genrateDataTable(ByVal pcSql As String, ByVal pcUser As String, ByVal pcPassword As String,
                                            ByVal pcDataString As String, ByRef pcError As String, ByVal pcFlag As String) As DataTable
        Return LD_DataTable(pcSql, pcUser, pcPassword, pcDataString, pcError)
    End Function
    Public Shared Function genrateDatasetNew(ByVal paSql As ArrayList, ByRef pcError As String) As DataSet
        Dim loSet As New DataSet
        For Each lcSql As String In paSql
            Dim loTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), pcError)
            loSet.Tables.Add(If(loTable Is Nothing, New DataTable, loTable.Copy()))
        Next
        Return loSet
    End Function
    Public Shared Function ExecuteProcedure(ByVal pcProcName As String, ByVal paFields As ArrayList, ByVal pcUser As String,
                                            ByVal pcPassword As String, ByVal pcDataString As String, ByVal pnCalledFrom As Long) As String
        Return CRFn_Execute_SQL_Queries(pcProcName, paFields, gstrCCMGlobalSchemaName, "", False, pnCalledFrom)
    End Function
End Class

' frmDisplaySetting's reading of its results: each table takes the name of its program.
Public Class SecurityAndValidationCommon
    Public Shared Sub GetParseCall(ByVal poSet As DataSet, ByVal frm As Form, ByVal pbShow As Boolean, ByVal poTag As Object,
                                   ByVal paNames() As String, ByVal pbClear As Boolean, ByVal pbRefresh As Boolean)
        For i = 0 To Math.Min(poSet.Tables.Count, paNames.Length) - 1
            poSet.Tables(i).TableName = paNames(i)
        Next
    End Sub
End Class

Partial Public Class frmDisplaySetting
    ' Sends a written file to the parameter's FTP host, as Ftptransfer does; False stops the save.
    Private Function TransferFile(ByVal pcFolder As String, ByVal pcFileName As String) As Boolean
        Return Ftptransfer(pcFolder, pcFileName)
    End Function
End Class

' FrmEmailSending's names of the other program that it was written in: its settings, its mail server (this
' program's e-mail settings), its data calls (this program's LD_DataTable) and its error display.
Public NotInheritable Class SysDef
    Public Shared DatabaseType As String = "Oracle"
    Public Shared ReadOnly Property LoginUser As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Public Shared Property DataSource As String
        Get
            Return gcDataString(0)
        End Get
        Set(value As String)
            gcDataString(0) = value
        End Set
    End Property
    Public Shared Property DbUser As String
        Get
            Return gcUserId
        End Get
        Set(value As String)
            gcUserId = value
        End Set
    End Property
    Public Shared ReadOnly Property DbPassword As String()
        Get
            Return {gcUserPass}
        End Get
    End Property
End Class

Public NotInheritable Class modGlobal
    Public Shared strClientCode As String = "0"
    Public Shared strEmailType As String = "GS"
    Public Shared strRandomKey As String = ""
    Public Shared strServerName As String = ""
    Public Shared strDatabaseName As String = ""
    Public Shared strServerPort() As String = {""}
    Public Shared ReadOnly Property objConnection As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Public Shared ReadOnly Property strSmtpHost As String
        Get
            Return gcEmailHost
        End Get
    End Property
    Public Shared ReadOnly Property intSmtpPort As Integer
        Get
            Return gnEmailPort
        End Get
    End Property
    Public Shared ReadOnly Property strSmtpUser As String
        Get
            Return gcemailuserid
        End Get
    End Property
    Public Shared ReadOnly Property strSmtpPassword As String
        Get
            Return gcemailpass
        End Get
    End Property
    Public Shared ReadOnly Property strMailFrom As String
        Get
            Return gcEmailfrom
        End Get
    End Property
    Public Shared blnEnableSsl As Boolean
    Public Shared Sub ShowMessage(ByVal pcText As String, ByVal pcCaption As String, ByVal poButtons As MessageBoxButtons,
                                  ByVal poIcon As MessageBoxIcon, ByVal frm As Form)
        DevExpress.XtraEditors.XtraMessageBox.Show(pcText, frm.Text, poButtons, poIcon)
    End Sub
    Public Shared Sub ShowErrorMessage(ByVal pcText As String, ByVal frm As Form)
        DevExpress.XtraEditors.XtraMessageBox.Show(pcText, frm.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
End Class

Public NotInheritable Class modDatabase
    Public Shared Function GetDataTable(ByVal pcSql As String, ByVal pcServer As String, ByVal pcDatabase As String, ByVal pcPort As String,
                                        ByRef pcError As String, ByVal pcFlag As String) As DataTable
        Return LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), pcError)
    End Function
    Public Shared Function ExecuteScalar(ByVal pcSql As String, ByVal poTransaction As Object) As Object
        Dim lcError As String = ""
        Dim loTable = LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), lcError)
        Return If(loTable Is Nothing OrElse loTable.Rows.Count = 0, Nothing, loTable.Rows(0)(0))
    End Function
End Class

Public NotInheritable Class DataAccess
    Public Shared Function FilDataTable(ByVal pcSql As String, ByVal pcDataSource As String, ByVal pcUser As String, ByVal pcPassword As String,
                                        ByRef pcReference As String, ByVal pcDatabaseType As String) As DataTable
        Return LD_DataTable(pcSql, pcUser, pcPassword, pcDataSource, pcReference)
    End Function
End Class

Public NotInheritable Class cProgress
    Public Shared SETUP_Sql_Or_Oracle As String = "ORACLE"
    Public Shared Sub ShowExceptionMsg(ByVal ex As Exception, ByVal frm As Form)
        CatchOperations(ex, frm)
    End Sub
End Class

Partial Public Class FrmEmailSending
    ' Its builders (the clsUtility the form makes), their connection and encryption flag, the company and
    ' e-mail codes its reports take, the detail query, the attachment and the mail server of both versions.
    Private ReadOnly Property ObjUtility As TORVEDOR.clsUtility
        Get
            Return ObjClass
        End Get
    End Property
    Private ReadOnly Property objclsconn As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private gstrSSOw1 As String = "0"
    Private gstrCompID As String = ""
    Private gstrSSSCompName As String = ""
    Private arrEcodeEmail() As String = {""}
    Private strAttachmentPath As String
    Private dtAlloc As DataTable
    Private txt As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private Const gc_product As String = "ZENSATRO"
    Private Const ConstExit As String = "Are you sure you want to exit?"
    Private Const gb_DBCCM As Integer = 1
    Private gb_DBCURRENT As Integer = gb_DBCCM
    Private ReadOnly Property gHost As String
        Get
            Return gcEmailHost
        End Get
    End Property
    Private ReadOnly Property gPort As Integer
        Get
            Return gnEmailPort
        End Get
    End Property
    Private ReadOnly Property gUserId As String
        Get
            Return gcemailuserid
        End Get
    End Property
    Private ReadOnly Property gPassword As String
        Get
            Return gcemailpass
        End Get
    End Property
    Private ReadOnly Property gSenderId As String
        Get
            Return gcEmailfrom
        End Get
    End Property
    Private gIsTLS As Boolean
    Private ReadOnly Property ccEmailhost As String
        Get
            Return gcEmailHost
        End Get
    End Property
    Private ReadOnly Property ccEmailpost As Integer
        Get
            Return gnEmailPort
        End Get
    End Property
    Private ReadOnly Property ccEmailusername As String
        Get
            Return gcemailuserid
        End Get
    End Property
    Private ReadOnly Property ccEmailps As String
        Get
            Return gcemailpass
        End Get
    End Property
    Private ReadOnly Property ccEmailfrom As String
        Get
            Return gcEmailfrom
        End Get
    End Property
    Private ccEmailssl As Boolean
    Private ReadOnly objWorkFlowCls As New WorkFlowDetail
    ' The columns its mail text reads from the loaded report (the grid makes the report's own columns).
    Private grConNameClient, grConMobileClient, grConEmailID, grCcAddress1, grCcAddress2, grConcSendMail, grColEmailFormat,
        grcClientGroupFooter, grcGroupName, grConCompId, grConFileNo, grConClientID, grcAuditTeam As New DevExpress.XtraGrid.Columns.GridColumn

    ' The report mails: each selected row's mail, as the preview of that row sends it; Clear empties the report.
    Private Sub EmailPDFReportAdd()
        For intRow As Integer = 0 To GrVwMain.RowCount - 1
            If GrVwMain.GetRowCellValue(intRow, "isSelected").ToString.Trim = 1 Then cmdPreviewEmail_Click(intRow)
        Next
    End Sub
    Private Sub EmailMOMAttendance()
        EmailPDFReportAdd()
    End Sub
    Private Sub EmailAttendanceSummary(ByVal intRow As Integer)
        cmdPreviewEmail_Click(intRow)
    End Sub
    Private Sub btnClear_Click(sender As Object, e As EventArgs)
        GrConMain.DataSource = Nothing
    End Sub

    Friend Class WorkFlowDetail
        Public Function GetdetailData(ByVal pcSql As String, ByVal pcCompId As String, ByVal pcCompName As String, ByVal pcEmpCode As String,
                                      ByRef pcResponse As String, ByVal pcFlag As String) As DataTable
            Return LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), pcResponse)
        End Function
    End Class
End Class

Partial Public Class WaitForm
    ''' <summary>The release notes' load sets the window's text under this name before it fills its version boxes.</summary>
    Public WriteOnly Property Status As String
        Set(ByVal value As String)
            Caption = value
        End Set
    End Property
End Class

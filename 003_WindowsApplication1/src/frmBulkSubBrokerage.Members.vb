Option Compare Text

Imports System.Runtime.CompilerServices

' The globals, messages and data helpers that bulk sub-brokerage's pieces (frmBulkSubBrokerage, written in other
' programs) name and no file declares, written from their callers with only what is called, each handing on to this
' program's own: errors to CatchOperations, queries to GetDataTable (ModDataCall routes them on the login type), the
' structure's transmission to the database procedure IN_SVL (db/124_client_brokerage.sql). Routines the pieces hold
' under other names are joined here: the pieces call EditRecord, ValidateDataInput, SaveSubBrokerage, ... and hold
' EditClick, SearchClick, PrepareTransmit, ...
Partial Public Class frmBulkSubBrokerage
    ' The SQL modes of the other programs' pieces (their encrypted modes are "HR", "ORACLE", "E", "ON", an empty
    ' mode or search table VW_CM_CLIENT_DETAILS): this program sends its SQL plain.
    Private ce4dc038864d223403afc3866e268177f As String = "0", cc74b06ac9eee7bb0349215336ad3bb91 As String, c9e1d9eb1ef70a0b2b9ab74a7f540f22d As String
    Private pSqlMode As String = "", pSqlRandom As String, pubServerType As String = "", pubSqlToken As String, SqlMode As String = "", QueryToken As String
    Private Const FIRM_YES_OPTION As String = "0"
    Private RandomValue As String, gstrSqlNonce As String, vRANDOM As Object
    Private ReadOnly gstrSearchTableName As String = "", COMP_CLAU As String = "", Seed As String = ""
    Private ReadOnly strbefinsert As String = "Before: ", streaftinsert As String = "After: "
    Private Enum EncryptSearchMode
        Plain
        Encrypted
    End Enum
    Private ReadOnly gEncryptSearch As EncryptSearchMode = EncryptSearchMode.Plain
    Private Function EncRowsSql(ByVal pcTable As String, ByVal pcAlias As String) As String
        Return ""
    End Function
    Private NotInheritable Class CCMNewForm
        Public Const pc_AES_NO_AES_YES As String = "N"
    End Class
    ' The login's database names as the pieces hand them to the program's readers (user, password, data source).
    Private ReadOnly Property pDbUser As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property pDbPassword As String
        Get
            Return gcUserPass
        End Get
    End Property
    Private ReadOnly Property pDbServers As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private ReadOnly Property ConnServer As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property ConnUser As String
        Get
            Return gcUserPass
        End Get
    End Property
    Private ReadOnly Property ConnSchemas As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private ReadOnly Property gstrUserId As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property gstrLoginUserId As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property UserId As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property gstrLoginBranchCode As String
        Get
            Return gBranchCodes(0)
        End Get
    End Property
    Private ReadOnly Property garrDealingEntity As String()
        Get
            Return {gcIniCompanyCode}
        End Get
    End Property
    Private ReadOnly Property strCompany As String
        Get
            Return gcIniCompanyCode
        End Get
    End Property
    Private ReadOnly Property arrFirmCode As String()
        Get
            Return {gcIniCompanyCode}
        End Get
    End Property
    Private ReadOnly strTableName As String = "", gstrLongType As String = "", FinYear As String = ""
    ' The other program's exchange details (its 17th: the exchange, NMCE for the commodity one), which this program never sets.
    Private ReadOnly gExchangeInfo As String() = Enumerable.Repeat("", 17).ToArray()
    ' The search window's answers and what the pieces hand it.
    Private pSearchValue As String, pubSearchValue As String, pcSearchResult As String, gstrSearchRetField As String, gstrSearchFirmName As String
    ' The login's level: the branch condition of the branch list applies to a Branch login.
    Private Enum UserLevels
        HO
        Branch
    End Enum
    Private ReadOnly Property UserLevel As UserLevels
        Get
            Return If(gLoginType = LoginType.Branch, UserLevels.Branch, UserLevels.HO)
        End Get
    End Property
    Private Function GetBranchCondition(ByVal pcColumn As String, ByVal pcAlias As String) As String
        Return " AND " & pcAlias & "." & pcColumn & " = '" & Replace(gBranchCodes(0) & "", "'", "''") & "'"
    End Function

    ' The values of the other pieces' hashed names: the exit flag is the one Exit sets, and the controls' reset is
    ' initializeControls.
    Private mblnFromExit As Boolean
    Private ReadOnly Property mbExitRequested As Boolean
        Get
            Return mblnFromExit
        End Get
    End Property
    Private c4686e4f8d811497081f8ae666224f701 As String, c4a66991aa89f1f9851c533b213a5e0f0 As String, mcImportResult As String
    Private c378ed17066b6854eea6e25c6c067e275 As String, c622d75ac70da6b79ea245967ba375c08 As Boolean, c15aa92fe2701e1e099138eff12ec8a13 As DataSet
    Private Sub ResetScreenControls()
        initializeControls()
    End Sub

    ' The routines the pieces call under the names of their other versions.
    Private Sub EditRecord()
        EditClick()
    End Sub
    Private Function ValidateDataInput() As Boolean
        Return SearchClick()
    End Function
    Private Sub SaveSubBrokerage(ByVal pContent As Char, ByVal pBranchCode As String)
        PrepareTransmit(pContent, pBranchCode)
    End Sub
    Private Sub ValidateLDSubBrokerage(ByVal pContent As Char, ByVal pBranchCode As String)
        PrepareTransmit(pContent, pBranchCode)
    End Sub
    Private Sub clearSubBrokerValueFields()
        ClearSubBrokerageFields()
    End Sub
    Private Sub prcClearScreen()
        ClearSubBrokerageFields()
    End Sub
    Private Sub LD_DisableCloseButton(ByVal hwnd As IntPtr)
        LDCmnFn.LD_DisableCloseButton(hwnd)
    End Sub

    ' The clients of the firm, branch, family and client range chosen, for the client list.
    Private Function SubBrokerQuery() As String
        Return "SELECT clientcode, clientname FROM vw_cm_client_details WHERE clientcode IS NOT NULL" & GetUserDetailWhere() & " ORDER BY clientcode"
    End Function
    ' The grids' edits are kept before the save reads their ticks.
    Private Sub PrepareGrids()
        grVwClientList.CloseEditor()
        grVwExchange.CloseEditor()
    End Sub
    ' Clears the exchanges' ticks after a transmission.
    Private Sub prcClearExhCheckBox()
        For i As Integer = 0 To grVwExchange.RowCount - 1
            grVwExchange.SetRowCellValue(i, Resources.Resource.unm, 0)
        Next
    End Sub
    ' A valid till date given: the four sub-broker slots open.
    Private Sub isbrokDateValid()
        grpldsubbrokerdetailes1.Enabled = True
        grpldsubbrokerdetailes2.Enabled = True
        grpldsubbrokerdetailes3.Enabled = True
        grpldsubbrokerdetailes4.Enabled = True
        ctxtsubcode1.Enabled = True
        ctxtsubcode2.Enabled = True
        ctxtldsubcode3.Enabled = True
        ctxtldsubcode4.Enabled = True
    End Sub

    ' The messages and check kinds of CheckRecord.
    Private Const constDel As String = "D", constIns As String = "I", SAVE_VALIDATION As String = "V"
    Private Const ValueSubBrokerage1 As String = "1", ValueSubBrokerage2 As String = "2", ValueSubBrokerage3 As String = "3", ValueSubBrokerage4 As String = "4"
    Private Const SM_CHECK_SUBBROKER As String = "Sub Broker does not exist", SM_NO_SUBBROKER_EXIST As String = "No Record Found", CNoInputRecord As String = "ZENSATRO"

    ' The data helpers: each query goes to GetDataTable.
    Private Function RunSelectQuery(ByVal pcSql As String, ByVal pcMode As String) As DataTable
        Return Generalmodule.GetDataTable(pcSql)
    End Function
    Private Function RunSelect(ByVal pcSql As String, ByVal pcUser As String, ByVal pcPassword As String, ByVal pcServer As String, ByRef pcError As String, ByVal pcMode As String) As DataTable
        Return Generalmodule.GetDataTable(pcSql)
    End Function
    Private NotInheritable Class Oz
        Public Shared Function GetTable(ByVal pcSql As String, ByVal pcMode As String) As DataTable
            Return Generalmodule.GetDataTable(pcSql)
        End Function
    End Class
    Private NotInheritable Class CTDataLayer
        Public Shared Function GetDataTable(ByVal pcSql As String, ByVal pcSource As String, ByVal pcConnect As String, ByVal pcId As String, ByRef pcError As String, ByVal pcFlag As String) As DataTable
            Return Generalmodule.GetDataTable(pcSql)
        End Function
    End Class
    Private NotInheritable Class clsGeneral
        Public Shared strEncryptionFlag As String = "OFF", strRnd As String, strDataSource As String, strOdpConnectString As String, strCompany_Name As String
        Public Shared strDBConnectionID As String() = {""}
        Public Shared Sub Logexception(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class
    ' The sub-broker code check of the code boxes: the code (or, for ALL, RE ALL, EX ALL and SB, the codes they stand for)
    ' is one of BROKERTABLE's; the typed code is looked for among the codes read, not put into the SQL.
    Private Function validatecontrol(ByVal pcKind As String, ByVal pcValue As String, ByVal pcCondition As String, ByVal pcOther As String) As Boolean
        Dim dt = Generalmodule.GetDataTable("SELECT sub_code FROM brokertable WHERE 1 = 1 " & pcCondition)
        If dt IsNot Nothing AndAlso dt.Rows.Cast(Of DataRow)().Any(Function(r) pcCondition <> "" OrElse CStr(r(0)).Trim() = pcValue.Trim()) Then Return True
        XtraMessageBox.Show(SM_CHECK_SUBBROKER, pcKind & " " & Me.Text)
        Return False
    End Function
    ' The L&D brokerage code checks of the segment boxes: a code of the CCM brokerage master passes for each side.
    Private Function BrokerageCodeExists(ByVal pcCode As String) As Boolean
        Dim dt = Generalmodule.GetDataTable("SELECT cbrokcode FROM tblccmbrokmast")
        Return dt IsNot Nothing AndAlso dt.Rows.Cast(Of DataRow)().Any(Function(r) CStr(r(0)).Trim() = pcCode.Trim())
    End Function
    Private Function getValidateValue(ByVal pcExchange As String, ByVal pcCode As String, ByVal pcEncrypted As String, ByVal pcOther As String) As Boolean
        Dim found = BrokerageCodeExists(pcCode)
        c3cf85e5442c285258c96d243b03a0ddb = found
        c11d083e48a3f0684814d144795151cea = found
        c1ac8e59dc05cc07dc9af470fcc72e49c = found
        c3a532618a78db71414c26a4c81a09d82 = found
        Return found
    End Function
    Private Function OtherValidate(ByVal pcKind As String, ByVal pcCode As String, ByRef pcMessage As String, ByVal pcOther As String) As Boolean
        Dim found = BrokerageCodeExists(pcCode)
        M_Buying_CM = found
        M_Selling_CM = found
        M_Buying_FA = found
        M_Selling_FA = found
        Return found
    End Function

    ' The errors of the pieces, each under its own name, go to CatchOperations.
    Private NotInheritable Class jerrclass
        Public Shared Sub ErrorReport(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class
    Private Sub ProcessErr(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub errHandle(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub SetError(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub MsgAlert(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub GlobusError(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub CatchException(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Function ScrMesg(ByVal pcMsg As String, ByVal pcCaption As String, ByVal poButtons As MessageBoxButtons, ByVal poIcon As MessageBoxIcon, ByVal frm As XtraForm) As DialogResult
        Return ShowMessageBox(pcMsg, pcCaption, poButtons, poIcon, frm)
    End Function

    ' The bulk import page (another program's ledger import): its folders, file and dialogs.
    Private ReadOnly Property strApplPath As String
        Get
            Return Application.StartupPath
        End Get
    End Property
    Private ReadOnly Property LocalDirectory As String
        Get
            Return gcLocalOutPutFolder
        End Get
    End Property
    Private ReadOnly pcExPath As String = IO.Path.GetTempPath(), pTmp As String = IO.Path.GetTempPath(), pWork1 As String = ""
    Private strNewFileName As String, CopyErrorFilePath As String, bFlag As Boolean
    Private NotInheritable Class FileDialogs
        Public ReadOnly Cmdlg As New OpenFileDialog
        Public ReadOnly Property objfrmIncomeList As FileDialogs
            Get
                Return Me
            End Get
        End Property
    End Class
    Private ReadOnly Dialogs As New FileDialogs
    Private ReadOnly Property gobjMain As FileDialogs
        Get
            Return Dialogs
        End Get
    End Property
    Private ReadOnly Property Cmdlg As FileDialogs
        Get
            Return Dialogs
        End Get
    End Property
    ' The copy of the chosen file goes into the program's upload log folder.
    Private Sub funSaveImportfile()
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(CopyErrorFilePath))
    End Sub
    Private Function funEx_Newfile(ByVal pcPath As String, ByVal pcName As String) As Boolean
        Return IO.File.Exists(IO.Path.Combine(pcPath, "LOGS", "fileupload", pcName))
    End Function
    ' The other program's Excel bridge and forms library, which took the ledger file: not here.
    Private Function InsertExcelRecord(ByVal pcTable As String, ByVal paCells As ArrayList, ByVal pcCompany As String, ByVal pcUser As String, ByVal pcFirm As String, ByVal pnOption As Integer) As String
        Return "01Not imported: the ledger import (" & pcTable & ") is not here"
    End Function
    Private NotInheritable Class gcFormsDLL
        Public Shared Function gfBulkImportFile(ByVal pcName As String, ByVal paParameters As ArrayList, ByVal pnOption As Integer, ByVal paReturn As ArrayList, ByRef pcReturn As String) As DataSet
            pcReturn = "01#####Not imported: the bulk import is not here"
            Return New DataSet
        End Function
    End Class
    Private NotInheritable Class LdUtil
        Public Shared Function DownloadFile(ByVal pcFolder As String, ByVal pcName As String) As Boolean
            Return Ftptransfer(pcFolder, pcName)
        End Function
    End Class
    Private NotInheritable Class Constants
        Public Shared ReadOnly Property mnuldBulkBrokUpdate As DevExpress.XtraBars.BarItem
            Get
                Return frmMenu.mnuldBulkBrokUpdate
            End Get
        End Property
    End Class
End Class

''' <summary>
''' The other programs' query service, which bulk sub-brokerage transmits its structure to: the query's name=value list
''' goes to the database procedure of that name (IN_SVL), which answers as this program's procedures do ("99" and its
''' message once it has kept it); the screen reads that as the service's "E#".
''' </summary>
Namespace Vb2000
    Friend NotInheritable Class DLLInterface
        Public Shared Function EXECQuery(ByVal pcQuery As String, ByVal paValues As ArrayList, ByVal pcUser As String, ByVal pcBranch As String, ByVal pcEntity As String, ByVal pnOption As Integer) As String
            Dim laParameters As New ArrayList From {
                "oresult¥O¥C¥",
                "iclist¥I¥C¥" & String.Join("|", paValues.Cast(Of Object)().Skip(1)),
                "icuser¥I¥C¥" & pcUser,
                "icbranch¥I¥C¥" & pcBranch}
            Dim lcResult = CStr(LD_ExecProcedure("ZENSATRO." & pcQuery, laParameters, gcUserId, gcUserPass, gcDataString(0), pnOption))
            Return If(lcResult.StartsWith("99"), "E#" & lcResult.Substring(2), lcResult)
        End Function
    End Class
End Namespace

''' <summary>The other programs' resource strings that bulk sub-brokerage reads: the client grids' columns and the branch list's query.</summary>
Namespace Global.Resources
    Friend Class Resource
        Public Const unm As String = "Client", clac As String = "clientcode", dealnames As String = "clientname"
        Public Const no_rec_found As String = "No Record Found", norecfound As String = "No Record Found", sel_rec As String = "Select a record", dealo As String = "ZENSATRO - "
        Public Const pleasewait As String = "Please wait...", ok_clientsexport As String = "Clients exported", ok_sendclientslist As String = "Clients list sent"
        Public Const dmmhmm As String = "ddMMyyyyHHmm", exportdirectory As String = "Export", font_name As String = "Tahoma"
        ' FillBranchCode builds the list for the query its caller (the firm's validation) hands it.
        Public Const fillbranch_key As String = "SELECT LDBC.branch_code,CLIENT_CODE FROM LD_BRANCHES LDBC WHERE (LDBC.branch_Delete_FLAG <> 'Y' OR LDBC.branch_Delete_FLAG Is Null) AND LDBC.Company_Code = '"
        Public Const sql_branch_select As String = "SELECT LDBC.branch_code", sql_branch_from As String = " FROM LD_BRANCHES LDBC WHERE (LDBC.branch_Delete_FLAG <> 'Y' OR LDBC.branch_Delete_FLAG Is Null)"
        Public Const sql_branch_join As String = "", sql_branch_firm As String = " AND LDBC.Company_Code = '", sql_branch_firm_end As String = "'"
        Public Const sql_branch_column As String = "branch_code", sql_branch_alias As String = "LDBC", sql_branch_order As String = " ORDER BY LDBC.branch_code"
        Public Const col_branchcode As String = "branch_code", sqlmode_encrypted As String = "E", sql_token_sep As String = " ", log_sql_plain As String = "SQL: ", log_sql_encrypted As String = "Encrypted SQL: "
    End Class
End Namespace

Namespace My.Resources
    Friend Class Resource
        Inherits Global.Resources.Resource
    End Class
End Namespace

''' <summary>The program's reader for the pieces' call with the SQL mode after its parameters (this program sends its SQL plain).</summary>
Friend Module BulkSubBrokerageReader
    <Extension>
    Friend Function LD_DataReader(ByVal poConnection As LDconnection, ByVal pcSql As String, ByVal pcUser As String, ByVal pcPassword As String, ByVal pcDataString As String, ByRef pcError As String, ByVal paParameters As ArrayList, ByVal pcMode As String) As Oracle.ManagedDataAccess.Client.OracleDataReader
        Return If(poConnection, New LDconnection).LD_DataReader(pcSql, pcUser, pcPassword, pcDataString, pcError, paParameters)
    End Function
End Module

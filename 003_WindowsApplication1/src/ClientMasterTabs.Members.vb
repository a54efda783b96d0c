' Members that the client master's other tabs' pieces (UsrFATCADet, ...) call and no file holds: the query helpers and
' settings of the program they were written in, each handing on to this program's own helper.

''' <summary>The other program's query settings that the FATCA tab's look-ups (UsrFATCADet.9) pass: its queries go
''' unencrypted (DB_TYPE 0) over this program's own connection.</summary>
Friend Module ClientMasterTabsGlobals
    Friend DB_TYPE As Integer
    Friend rnd_code As Single
    Friend pconntype As String = ""
    Friend pconnstring As String = ""
    Friend pDBProvider As String() = {""}
End Module

''' <summary>The other program's query helper, under another name: the load's clsSQLHelper (ClientMasterForm.Members.vb),
''' this program's LD_DataTable under the signed-in login.</summary>
Friend NotInheritable Class clsCore
    Friend Shared Function GetDataTable(ByVal pcSql As String, ByVal pcConnType As String, ByVal pcConnString As String, ByVal pcProvider As String, ByRef pcError As String, ByVal pnType As Integer) As DataTable
        Return clsSQLHelper.FillTable(pcSql, pcConnString, False, pcProvider, pcError, pnType)
    End Function
End Class

''' <summary>The other program's data-scope settings that the FATCA tab's exchange and FFI flag look-ups
''' (UsrFATCADet.3) pass: an Oracle database, its queries unscoped (scopeMode 0), over this program's own connection.</summary>
Friend Module ClientMasterFatcaScope
    Friend dbtipe As String = "ORACLE"
    Friend scopeMode As Integer
    Friend scopeId As String = ""
    Friend db01 As String = ""
    Friend db02 As String = ""
    Friend dbUser As String() = {""}

    ''' <summary>The query's rows through this program's LD_DataTable; a query that fails gives its error in pcError and no rows.</summary>
    Friend Function GetDTRowScope(ByVal pcSql As String, ByVal pcDb1 As String, ByVal pcDb2 As String, ByVal pcUser As String, ByRef pcError As String, ByVal pnScope As Integer) As DataTable
        Return clsCore.GetDataTable(pcSql, pcDb1, pcDb2, pcUser, pcError, pnScope)
    End Function
End Module

''' <summary>The other program's connection settings and helpers that the FATCA tab's corporate service and country
''' of birth look-ups (UsrFATCADet.5) pass: its queries go unencrypted (On_Vpd_Sql 0) over this program's own
''' connection (its user list is UsrFATCADet.3's dbUser), and its errors to this program's error handler.</summary>
Friend Module ClientMasterFatcaVpd
    Friend subFormMode As String = ""
    Friend On_Vpd_Sql As Integer
    Friend VpdSqlToken As String = ""
    Friend DBPassword As String = ""
    Friend DBSource As String() = {""}

    ''' <summary>The query's rows through this program's LD_DataTable; a query that fails gives its error in pcError and no rows.</summary>
    Friend Function DBQuery(ByVal pcSql As String, ByVal paUser As String(), ByVal pcPassword As String, ByVal pcSource As String, ByRef pcError As String, ByVal pnVpd As Integer) As DataTable
        Return clsCore.GetDataTable(pcSql, paUser(0), pcPassword, pcSource, pcError, pnVpd)
    End Function

    Friend Sub CommonFormError(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
End Module

''' <summary>The other program's session defaults that the special tab's checks (UsrSpecDet.4) read: the signed-in user.</summary>
Friend NotInheritable Class SpGDefault
    Friend Shared ReadOnly Property UserID As String
        Get
            Return gcUserId
        End Get
    End Property
End Class

''' <summary>The other program's connection settings that the NORBENO tab's code look-ups (UsrNORBENODet.vb) pass, and
''' the search it names for the document proof list: its queries go over this program's own connection.</summary>
Friend Module ClientMasterNorbenoGlobals
    Friend gstrServerName As String = ""
    Friend gstrServerPwd As String = ""
    Friend gstrDatabaseName As String() = {""}
    Friend gstrSQLQuery As String = ""

    ''' <summary>The query's rows through this program's LD_DataTable; a query that fails gives its error in pcMessage and no rows.</summary>
    Friend Function GetAnyTable(ByVal pcSql As String, ByVal pcServer As String, ByVal pcPassword As String, ByVal pcDatabase As String, ByRef pcMessage As String, ByVal poForm As Object) As DataTable
        Return clsCore.GetDataTable(pcSql, pcServer, pcPassword, pcDatabase, pcMessage, 0)
    End Function
End Module

''' <summary>The other program's common helpers that the NORBENO tab calls: its error log is this program's error handler.</summary>
Friend NotInheritable Class CommonModule
    Friend Shared Sub LogException(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
End Class

''' <summary>The other program's common functions that the KRA tab's handlers (UsrKRADetails.15) call: the screen they
''' belong to is the open client master, and its errors go to this program's error handler.</summary>
Friend NotInheritable Class Common_Function
    Friend Shared ReadOnly Property UserInfo As FrmClientMaster_New
        Get
            Return gfrmClientMaster
        End Get
    End Property

    Friend Shared Sub CatchException(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
End Class

''' <summary>The other program's look-up settings that the KRA tab's first holder's look-ups (UsrKRADetails.3) pass:
''' its queries go unencrypted (gblnIsUserNameEncrypted 0) over this program's own connection.</summary>
Friend Module ClientMasterKraLookups
    Friend gblnIsUserNameEncrypted As Integer
    Friend gblFormatProviderName As Single
    Friend gblUsername As String = ""
    Friend gblPassword As String = ""
    Friend gblConstr As String() = {""}

    ''' <summary>The query's rows through this program's LD_DataTable; a query that fails gives its error in pcCodeList and no rows.</summary>
    Friend Function getLookupDataView(ByVal pcSql As String, ByVal pcUser As String, ByVal pcPassword As String, ByVal pcConnect As String, ByRef pcCodeList As String, ByVal pnEncrypted As Integer) As DataTable
        Return clsCore.GetDataTable(pcSql, pcUser, pcPassword, pcConnect, pcCodeList, pnEncrypted)
    End Function
End Module

''' <summary>The other program's KRA module, whose main screen the KRA tab's occupation check (UsrKRADetails.16) copies
''' the confirmed occupation from: here the open client master, its confirmed occupation the one the first holder's
''' occupation look-up shows.</summary>
Friend Module ModKRA
    Friend ReadOnly Property frmKRAMain As KraMainScreen
        Get
            Return New KraMainScreen(gfrmClientMaster)
        End Get
    End Property
End Module

''' <summary>The client master as the KRA module's main screen: its account type and the L&amp;D, CDSL and NSDL tabs,
''' and the first holder's occupation as the KRA tab shows it.</summary>
Friend NotInheritable Class KraMainScreen
    Private ReadOnly moForm As FrmClientMaster_New

    Friend Sub New(ByVal poForm As FrmClientMaster_New)
        moForm = poForm
    End Sub

    Friend ReadOnly Property strOccupation As String
        Get
            Return moForm.loUsrKRADetails.lefhkraoccupation.Text.Trim()
        End Get
    End Property

    Friend ReadOnly Property leAcType As DevExpress.XtraEditors.LookUpEdit
        Get
            Return moForm.leAcType
        End Get
    End Property

    Friend ReadOnly Property loUsrLDDetails As UsrLDDetails
        Get
            Return moForm.loUsrLDDetails
        End Get
    End Property

    Friend ReadOnly Property loUsrCDSLDetails As UsrCDSLDetails
        Get
            Return moForm.loUsrCDSLDetails
        End Get
    End Property

    Friend ReadOnly Property loUsrNSDLDetails As UsrNSDLDetails
        Get
            Return moForm.loUsrNSDLDetails
        End Get
    End Property
End Class

''' <summary>The other program's service screen that the CDSL tab's pin code check (UsrCDSLDetails.10) asks: its
''' passport's process is the signed-in session, its queries go unencrypted (lcencryptionenable 0) through this
''' program's LD_DataTable, and its errors to this program's error handler.</summary>
Friend NotInheritable Class frmCCMService
    Friend Shared lcencryptionenable As Integer
    Friend Shared token As Single

    Friend Shared ReadOnly Property objPassport As CCMServicePassport
        Get
            Return New CCMServicePassport()
        End Get
    End Property

    ''' <summary>The query's rows; a query that fails gives no rows (the error handler has shown its error).</summary>
    Friend Shared Function CreateDatatable(ByVal pcSql As String, ByVal pnEncrypt As Integer) As DataTable
        Dim lcErr As String = ""
        Return If(LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), lcErr), New DataTable)
    End Function

    Friend Shared Sub Catchmessage(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
End Class

''' <summary>The service screen's passport: its process id is the signed-in user's, blank before a login.</summary>
Friend NotInheritable Class CCMServicePassport
    Friend ReadOnly Property sprocessid As String
        Get
            Return gcUserId
        End Get
    End Property
End Class

''' <summary>The other program's query engine and settings that the NSDL tab's state and service branch look-ups
''' (UsrNSDLDetails.15) pass: its queries go unencrypted (Encryptquery 0) over this program's own connection.</summary>
Friend Module ClientMasterNsdlLookups
    Friend Encryptquery As Integer
    Friend Randomval As String = ""
    Friend ConnectionString As String = ""
    Friend DatabaseType As String = ""
    Friend ServiceUrls As String() = {""}
End Module

''' <summary>The other program's query engine: its data set reader is this program's LD_DataTable under the signed-in login.</summary>
Friend NotInheritable Class LDEngine
    ''' <summary>The query's rows; a query that fails gives its error in pcOperation and no rows.</summary>
    Friend Shared Function FillDS(ByVal pcSql As String, ByVal pcConnect As String, ByVal pcType As String, ByVal pcUrl As String, ByRef pcOperation As String, ByVal pnEncrypt As Integer) As DataTable
        Return clsCore.GetDataTable(pcSql, pcConnect, pcType, pcUrl, pcOperation, pnEncrypt)
    End Function
End Class

''' <summary>The other program's connection settings and search globals that the JV tab (UsrJVdetails.vb) passes: its
''' queries go over this program's own connection, its messages carry the program's caption, and its F2 search's
''' string and parameter are kept for the search window (frmCommonSearch, which reads its own).</summary>
Friend Module ClientMasterJvGlobals
    Friend onConStr As String = ""
    Friend onConPsw As String = ""
    Friend onServerpath As String() = {""}
    Friend mcAuthImport As Boolean
    Friend pcMsgCaption As String = "ZENSATRO"
    Friend pcSearchString As String = ""
    Friend pcSearchParam As String = ""

    ''' <summary>The query's rows through this program's LD_DataTable; a query that fails gives its error in pcError and no rows.</summary>
    Friend Function Get_Data_Table(ByVal pcSql As String, ByVal pcConnect As String, ByVal pcPassword As String, ByVal pcServer As String, ByRef pcError As String, ByVal poForm As Object) As DataTable
        Return clsCore.GetDataTable(pcSql, pcConnect, pcPassword, pcServer, pcError, 0)
    End Function

    ''' <summary>The L&amp;D master screen the JV tab belongs to: the open client master.</summary>
    Friend ReadOnly Property frmLDMaster As ClientMasterAsMainScreen
        Get
            Return New ClientMasterAsMainScreen(gfrmClientMaster)
        End Get
    End Property
End Module

''' <summary>The client master as the other programs' L&amp;D master screen (the JV tab's frmLDMaster) and Dalvezo main
''' screen (pubMainForm): the signed-in login, whose record is open (blank before a login), its L&amp;D tab, and the code
''' that stands for all firms, which this program has none of.</summary>
Friend NotInheritable Class ClientMasterAsMainScreen
    Private ReadOnly moForm As FrmClientMaster_New

    Friend Sub New(ByVal poForm As FrmClientMaster_New)
        moForm = poForm
    End Sub

    Friend ReadOnly Property loginid As String
        Get
            Return gcUserId
        End Get
    End Property

    Friend ReadOnly Property pubrecid As String
        Get
            Return gcUserId
        End Get
    End Property

    Friend ReadOnly Property loUsrLDDetails As UsrLDDetails
        Get
            Return moForm.loUsrLDDetails
        End Get
    End Property

    Friend ReadOnly Property lcAllFirmCode As String
        Get
            Return ""
        End Get
    End Property
End Class

''' <summary>The other program's settings and helpers that the Dalvezo tab (UsrDalveZoDet.vb) passes: its queries go
''' unencrypted (pubDBCon 0) over this program's own connection, its errors to this program's error handler, its
''' searches' results split on frmCommonSearch's "@", and its main screen is the open client master.</summary>
Friend Module ClientMasterDalvezoGlobals
    Friend pubDBCon As Integer
    Friend pubRandomValue As Single
    Friend pubConstr As String = ""
    Friend pubSystemParam As String = ""
    Friend pubDefaultLocationCode As String() = {""}
    Friend pubformaction As String = ""
    Friend pubLDFirmName As String = ""
    Friend pubLDBranchCode As String = ""
    Friend DeliValue As String = "@"

    ''' <summary>The query's rows through this program's LD_DataTable; a query that fails gives its error in pcError and no rows.</summary>
    Friend Function fnGetDataset(ByVal pcSql As String, ByVal pcConnect As String, ByVal pcParam As String, ByVal pcLocation As String, ByRef pcError As String, ByVal pnEncrypt As Object) As DataTable
        Return clsCore.GetDataTable(pcSql, pcConnect, pcParam, pcLocation, pcError, 0)
    End Function

    Friend Sub WriteToErrorLogFile(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub

    Friend ReadOnly Property pubMainForm As ClientMasterAsMainScreen
        Get
            Return New ClientMasterAsMainScreen(gfrmClientMaster)
        End Get
    End Property
End Module

' The other program's common module and data object that the NORBENO tab's code boxes (UsrNORBENODet.2) name: inside
' the tab, as "Common" names System.Data.Common for every other file. Its record is open for the signed-in user, its
' queries go over this program's own connection and its errors to this program's error handler.
Partial Public Class UsrNORBENODet
    Private NotInheritable Class Common
        Friend Shared ReadOnly servername As String = ""
        Friend Shared ReadOnly con As String = ""
        Friend Shared ReadOnly g_Tran As String() = {""}

        Friend Shared ReadOnly Property SQLDatabase As NorbenoRecord
            Get
                Return New NorbenoRecord()
            End Get
        End Property

        Friend Shared Sub ShowErrorMessage(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class

    ''' <summary>The NORBENO program's open record: open for the signed-in user, blank before a login.</summary>
    Private NotInheritable Class NorbenoRecord
        Friend ReadOnly Property dbRecordID As String
            Get
                Return gcUserId
            End Get
        End Property
    End Class

    Private NotInheritable Class PosDataObject
        ''' <summary>The query's rows through this program's LD_DataTable; a query that fails gives its error in pcError and no rows.</summary>
        Friend Shared Function PopulateWithQuery(ByVal pcSql As String, ByVal pcServer As String, ByVal pcConnect As String, ByVal pcTran As String, ByRef pcError As String, ByVal poForm As Object) As DataTable
            Return clsCore.GetDataTable(pcSql, pcServer, pcConnect, pcTran, pcError, 0)
        End Function
    End Class
End Class

' The globals and helpers that the report screens (frmcomrpt, frmRptAll, frmComRpt_new, usrRptComFilter, clsletter and
' the audit reports) call and that no file declares: their pieces came from programs that named the same things
' otherwise. Each is written from its callers with only what they call; where a name is this program's own value
' under another name (the signed-in user, the data source, the menu form), it hands on to that value, and the data
' readers of the other programs run their SQL through LD_DataTable on the signed-in connection.
Imports System.Data

Public Module ReportMembers

#Region "The signed-in session under the report screens' names"
    ''' <summary>The report methods' local and server output folders: the screens pass no folder, so both are empty.</summary>
    Public pcCompCode As String = ""
    ''' <summary>The signed-in user, handed to the report methods as user and password (the open connection serves them).</summary>
    Public ReadOnly Property pcCompName As String
        Get
            Return gcUserId
        End Get
    End Property
    Public ReadOnly Property pcLogUser As String
        Get
            Return gcUserId
        End Get
    End Property
    ''' <summary>The data source(s) of the signed-in connection.</summary>
    Public ReadOnly Property pcAdd As String()
        Get
            Return gcDataString
        End Get
    End Property
    ''' <summary>The menu form, whose items the report screens name as their help codes.</summary>
    Public ReadOnly Property UBOUND_Apl As frmMenu
        Get
            Return CType(Application.OpenForms("frmMenu"), frmMenu)
        End Get
    End Property
#End Region

#Region "Report state that the screens share"
    Public ppdtReport As DataTable
    Public crG As clsReport
    Public pcFlag As String = ""
    Public g_pnIsFileSave As Boolean
    Public xGodownTag1 As String = ""
    Public gp_UserId As String = ""
    Public gp_Session As String = ""
    Public gp_Params As String() = {""}
    Public gCompanyParams As String() = New String(16) {}
    ''' <summary>The folder the screens write their working files to: the program's own folder.</summary>
    Public ReadOnly Property Wk_gpath As String
        Get
            Return Application.StartupPath & IO.Path.DirectorySeparatorChar
        End Get
    End Property
    ''' <summary>The date range that the screens put between their SQL's from and to dates.</summary>
    Public Const xdgview_check As String = " to_date('"
    Public Const xdgview_check1 As String = "','dd/mm/yyyy') and to_date('"
    Public Const xdgview_check2 As String = "','dd/mm/yyyy')"
    Public Const xdgview_check3 As String = "','dd/mm/yyyy') and to_date('"
    Public Const xdgview_check4 As String = "','dd/mm/yyyy') and to_date('"
#End Region

#Region "Error reporting under the names the pieces use: each hands on to CatchOperations"
    Public Sub FaultText(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub ShowErrMess(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub Errorsave(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub fc_ErrorMsg(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub errhandler(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub RepalceErrMsgBox(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub ShowErr(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
#End Region

#Region "Values of the other programs the filter control and the letters came from: this program sets none of them"
    ''' <summary>The filter control's consumer: empty here, so its Load binds no list and keeps its designer texts.</summary>
    Public gConsumer As String = ""
    Public gEncPassword As String = ""
    Public gDbUser As String() = {""}
    Public gLogUser As String = ""
    Public ARGetStrResult As String = ""
    Public pcResultMsg As String = ""
    Public gStatus As Single
    Public dtTemp As DataTable
    Public dtList As DataTable
    Public dvList As DataView
    Public dtConsumer As DataTable
    Public dtCon As DataView
    Public dtConSearch As New DataTable
    Public tblTemp_result_Search As DataTable
    Public pcvDtaView As DataView
    Public AcList As String = ""
    Public BranchList As String = ""
    Public ClientList As String = ""
    Public FirmList As String = ""
    Public ZonList As String = ""
    Public RegList As String = ""
    Public OtherFilter As String = ""
    Public gcCompanyCode As String = ""
    Public gsCompanyCode As String = ""
    Public gsUserName As String = ""
    Public glXChg As Integer
    Public sErrMsg_Empty As String = ""
    Public sErrMsg_EmpytEmail As String = ""
    Public sErrMsg_EmptyPhone As String = ""
    Public sErrMsg_EmptyDocAttach As String = ""
    Public sDocumentStatusData As String = ""
    Public gv_strCompName As String = ""
    Public strSearchText As String = ""
    Public RptGridCase As String = ""
    Public rptcod As String = ""
    Public helpcod As String = ""
    Public flotyp As String = ""
    Public tpflot As String = ""
    Public cndfilt As String = ""
    Public ordby As String = ""
    Public RepNam As String = ""
    Public dgnocod As String = ""
    Public gl_rndval As String = ""
    Public gl_con_cmd_type As String = ""
    Public gl_server As String = ""
    Public gl_database As String = ""
    Public gl_conninfo As String() = {""}
    Public FetchStatus As String = ""
    Public TRAN_TYP As String = ""
    Public comval As String = ""
    Public dbname As String = ""
    Public mindyear As String() = {""}
    Public UserCheck As String = ""
    Public gblncCpt As String = ""
    Public gblnDBConvert As String = ""
    Public gblnCCMserver As String = ""
    Public gblnCCMservice As String = ""
    Public gblnCompanyCodes As String() = {""}
    Public gcRecordStatusActive As String = ""
    Public gcRecordStatusDeleted As String = ""
    Public PostSlectedOpr As String = ""
    Public sStrAcTypeName As String = ""
    Public sMode As String = ""
    Public msCOM_ID As String = ""
    Public msUserId As String = ""
    Public pcLevelType As String = ""
    Public lsResultV As String = ""
    Public bEnterFeeDetail As Boolean
    Public sdrMap As Object
    Public mConnectionString As String = ""
    Public mDatabaseType As String = ""
    Public mDatabaseNames As String() = {""}
    Public gcJurisd_IsAccType As String = "01"
    Public gcJurisd_IsZone As String = "02"
    Public gcJurisd_IsArea As String = "03"
    Public gcJurisd_IsBranch As String = "04"
    Public gcJurisd_IsClientNo As String = "05"
    Public gcJurisd_IsFirm As String = "06"
    Public moDwf As TORVEDOR.clsDwf
    Public CCMLogger As Object
    Public oSist As New ImportSettings
    Public comon As New CommonNulls
    Public goResultMsg As New ResultMessages
    Public clsData As New ImportData
    Public oDBEngine As New ArrayFetcher

    ''' <summary>The import settings another program kept; here an import of type "1" over the signed-in connection.</summary>
    Public Class ImportSettings
        Public ImpType As String = "1"
        Public m_HashKey As Object
        Public ReadOnly Property OraUser As String
            Get
                Return gcUserId
            End Get
        End Property
        Public ReadOnly Property Server As String
            Get
                Return gcUserPass
            End Get
        End Property
        Public ReadOnly Property arrConn As String()
            Get
                Return gcDataString
            End Get
        End Property
    End Class

    Public Class CommonNulls
        Public Const C_CNULL As String = ""
    End Class

    ''' <summary>Result messages by their code: the texts are in the hidden string table, so each is Nothing.</summary>
    Public Class ResultMessages
        Public Function GetResultMsg(ByVal p_cCode As String) As String
            Return ReportMembers.GetResultMsg(p_cCode)
        End Function
    End Class

    Public Class ImportData
        Public Function fc_GetDataTable(ByVal p_cSql As String, ByVal p_cUser As String, ByVal p_cPassword As String, ByVal p_cData As String, ByRef p_cResult As String, Optional ByVal p_cType As String = "") As DataTable
            Return LD_DataTable(p_cSql, p_cUser, p_cPassword, p_cData, p_cResult)
        End Function
    End Class

    Public Class ArrayFetcher
        Public Function FetchDatawithArr(ByVal p_cSql As String, ByVal p_cCompany As String, ByVal p_cDatabase As String, ByVal p_cYear As String, ByRef p_cStatus As String, ByVal p_cType As String) As DataTable
            Dim lcMsg As String = ""
            Dim loTable = ReportTable(p_cSql, lcMsg)
            p_cStatus = If(lcMsg.StartsWith("99"), "OK~", "NO~" & lcMsg)
            Return loTable
        End Function
    End Class

    ''' <summary>The data reader of the program the filter control came from: runs the SQL on the signed-in connection
    ''' and leaves that program's success code "00" or the error in p_cResult.</summary>
    Public NotInheritable Class ADdbmgr
        Public Shared Function GetADtString(ByVal p_cSql As String, ByVal p_cConsumer As String, ByVal p_cPassword As String, ByVal p_cUser As String, ByRef p_cResult As String, ByVal p_cLogUser As String) As DataTable
            Dim lcMsg As String = ""
            Dim loTable = ReportTable(p_cSql, lcMsg)
            p_cResult = If(lcMsg.StartsWith("99"), "00~", "01~" & lcMsg)
            Return loTable
        End Function
    End Class

    Public NotInheritable Class DatabaseAccess
        ''' <summary>The SQL goes to this program's connection as written.</summary>
        Public Shared Function EncryptSql(ByVal p_cSql As String, ByVal p_oLogger As Object, ByVal p_bEncrypt As Boolean) As String
            Return p_cSql
        End Function
    End Class

    Public NotInheritable Class ClsMain
        Public Shared Function fillDataTab(ByVal p_cSql As String, ByVal p_cConnection As String, ByVal p_cType As String, ByVal p_cDatabase As String, ByRef p_cMessage As String, ByVal p_oParams As Object) As DataTable
            Return ReportTable(p_cSql, p_cMessage)
        End Function
    End Class

    Public Function Get_Table_FromDB_Encrypted_P(ByVal p_cSql As String, ByVal p_cServer As String, ByVal p_cDatabase As String, ByVal p_cConn As String, ByRef p_cMessage As String, ByVal p_cType As String) As DataTable
        Return ReportTable(p_cSql, p_cMessage)
    End Function

    Public Function GetDataIntoDatatable(ByVal p_cSql As String, ByVal p_cServer As String, ByVal p_cService As String, ByVal p_cCompany As String, ByVal p_cGrade As String, ByVal p_cConvert As String) As DataTable
        Return ReportTable(p_cSql)
    End Function

    ''' <summary>Adds the user's jurisdiction of the given kind to a filter's SQL; this program keeps no jurisdictions, so
    ''' the jurisdiction stays empty.</summary>
    Public Sub AddWhereClauseWithJurisdiction(ByVal p_cKind As String, ByRef p_cSql As String, ByRef p_cJurisdiction As String, ByVal p_cCompany As String, Optional ByVal p_cLevel As String = "")
        p_cJurisdiction = ""
    End Sub

    Public Sub display_jurisdiction(ByVal p_cCode As String, ByVal p_oGrid As Object)
    End Sub
    Public Sub display_access_right(ByVal p_cCode As String, ByVal p_oGrid As Object)
    End Sub
    Public Sub display_subscriber_jurisdiction(ByVal p_cCode As String, ByVal p_oGrid As Object)
    End Sub

    ''' <summary>Gives a grid view the filter control's common options: no group panel, columns fitted to their rows.</summary>
    Public Sub initGrvw(ByVal p_oView As DevExpress.XtraGrid.Views.Grid.GridView)
        p_oView.OptionsView.ShowGroupPanel = False
        p_oView.BestFitColumns()
    End Sub

    ''' <summary>Fills a lookup from its SQL on the signed-in connection.</summary>
    Public Sub LookUpGenByName(ByVal p_oLookUp As DevExpress.XtraEditors.LookUpEdit, ByVal p_cSql As String, ByVal p_eType As TORVEDOR.clsBusinessBase.eLookUpType, ByVal p_eRefers As TORVEDOR.clsBusinessBase.eRefersTo, ByVal p_eControl As TORVEDOR.clsBusinessBase.eControl, ByVal p_oParams As Object, ByVal p_oFilter As Object)
        LD_FillLookUpCombo(p_oLookUp, p_cSql, gcUserId, gcUserPass, gcDataString(0))
    End Sub

    Public Sub ProcCommFilter(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Public Sub UserFolder_Open_Refresh()
    End Sub
    Public Sub ClearAllParameter()
    End Sub
#End Region

#Region "Message texts by their code (the hidden string table holds them)"
    ''' <summary>Message texts by their five-digit code, which sit in the same hidden table.</summary>
    Public Function GetResultMsg(ByVal p_cCode As String) As String
        Return Nothing
    End Function
    Public Function GetLocalResultMsg(ByVal p_cCode As String) As String
        Return Nothing
    End Function
    Public Function GetCaption(ByVal p_cCode As String) As String
        Return Nothing
    End Function
#End Region

#Region "More values of the other programs (set by none here)"
    Public RptFrom As String = ""
    Public RptTo As String = ""
    Public frmdat As String = ""
    Public todat As String = ""
    Public gcquery_prefix As String = ""
    Public gbquery_prefix_loaded As Boolean
    Public VirtualCodepgSql As String = ""
    Public RefreshVirtualCodepgData As Boolean
    Public rpttyp As String = ""
    Public PeriodOption As String = ""
    Public gl_parm As String() = New String(16) {}
    Public SysParam As String() = New String(16) {}
    Public CAppName As String = ""
    Public ReportRunnerId As String = ""
    Public lcrndprefix As String = ""
    Public gcoutput_option As String = ""
    Public com_equal As String = "="
    Public com_condition As String = ""
    Public conn_condition As String = ""
    Public advc_adivi As String = ""
    Public exportoption As String = ""
    Public lTital_Norecord As String = ""
    Public lMsg_norecord As String = ""
    Public gcCODE_LEVEL_FUND_HOUSE As String = ""
    Public gcCODE_LEVEL_FUND_ASSET_CLASS As String = ""
    Public bIsPerformanceAsset As Boolean

    Public NotInheritable Class clsSecurity
        Public Const AppZonal As String = "ZONAL"
        ' The menu whose items the actions are recorded against (the Company Parameter's save): frmMenu.
        Public NotInheritable Class Menus
            Public Shared ReadOnly Property mn As frmMenu
                Get
                    Return frmMain
                End Get
            End Property
        End Class
    End Class

    Public NotInheritable Class clsFunction
        Public Const SHORTDATE_FORMAT As String = "dd/MM/yyyy"
    End Class

    Public NotInheritable Class clsCCMService
        Public Shared Function SearchDatatable(ByVal p_cSql As String, ByVal p_cUser As String, ByVal p_cPassword As String, ByVal p_cData As String, ByVal p_cDpId As String, ByVal p_cOption As String) As DataTable
            Return LD_DataTable(p_cSql, p_cUser, p_cPassword, p_cData, "")
        End Function
    End Class

    Public NotInheritable Class LDCon
        Public Const OKStatus As String = "99"
    End Class

    ''' <summary>The report screens' wait-message and report names: the texts they show and print.</summary>
    Public NotInheritable Class clsMessage
        Public NotInheritable Class Common
            Public Const Processing As String = "Processing..."
        End Class
        Public NotInheritable Class MenuText
            Public Const Electronic_KRA As String = "Electronic KRA"
        End Class
        Public NotInheritable Class RptName
            Public Const AgeingReport As String = "Ageing Report"
            Public Const Inward_OutwardAudit As String = "Inward Outward Audit"
            Public Const UCC As String = "UCC"
        End Class
    End Class

    ''' <summary>Checks a date box: an empty or invalid date adds its message to p_cMsg.</summary>
    Public Function ValidateDate(ByVal p_oDate As DevExpress.XtraEditors.DateEdit, ByVal p_cMsg As String) As String
        If p_oDate.Text.Trim = "" OrElse Not IsDate(p_oDate.Text) Then Return p_cMsg & "Enter a valid date" & vbCrLf
        Return p_cMsg
    End Function

    Public Sub WriteErrorlog(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub ProjectError(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Function Show_Title(ByVal p_oControl As Object, ByVal p_cHelpFile As String, ByVal p_cUser As String, ByVal p_cSession As String, ByVal p_cParam As String, ByVal p_o1 As Object, ByVal p_o2 As Object) As String
        Return ""
    End Function
    Public Sub SetFormDefaults()
    End Sub
    Public Sub Reset_Title()
    End Sub
    Public Sub ReleaseMemory()
        GC.Collect()
    End Sub
    Public Sub Crystal_print()
    End Sub
#End Region

#Region "frmRptAll's names for the signed-in session"
    ''' <summary>frmRptAll hands these to the report methods as their local and server output folders: it writes none.</summary>
    Public gCompany As String = ""
    Public gCountry As String = ""
    ''' <summary>The signed-in user, password and data source(s), under the names frmRptAll passes them.</summary>
    Public ReadOnly Property gBrnchDesc As String
        Get
            Return gcUserId
        End Get
    End Property
    Public ReadOnly Property gSerProvider As String
        Get
            Return gcUserPass
        End Get
    End Property
    Public ReadOnly Property gSerBranch As String()
        Get
            Return gcDataString
        End Get
    End Property
    ''' <summary>The report id and file name frmRptAll passes; its output is always its own grid, the report methods' "Screen".</summary>
    Public I_RptTyp As String = "CRPT"
    Public pcModuleCd As String = ""
    Public Const pcOrgLevelCd As String = "Screen"
    ''' <summary>The menu form, which the report screens also name MDIMain.</summary>
    Public ReadOnly Property MDIMain As frmMenu
        Get
            Return frmMain
        End Get
    End Property
#End Region

#Region "Values of the programs frmRptAll's pieces came from (set by none here)"
    Public strReportTyp As String = ""
    Public Const gcLineSep As String = vbCrLf
    Public gc_NUMERIC_CODE As String = "NUMERIC_CODE"
    Public gc_ALPHA_CODE As String = "ALPHA_CODE"
    Public gc_CRED_ACCOUNT_TYPE As String = "CRED_ACCOUNT_TYPE"
    Public gc_DESCR As String = "DESCR"
    Public gc_CUSTOMER_ACCOUNT_TYPE As String = "CUSTOMER_ACCOUNT_TYPE"
    Public gc_CUSTOMER_ACCOUNT_CLASS As String = "CUSTOMER_ACCOUNT_CLASS"
    Public UserGroup As String = ""
    Public SystemDbNames As String() = {""}
    Public ConnectToOracleENT As String = ""
    Public Random_Number As Single
    Public gcWCFEncrypt As String = ""
    Public MsgActWCFAuth As String = "Y"
    Public gnEnqRandom As Single
    Public gcEnqRandom As String = ""
    Public gcWCFEncryptKey As String = ""
    Public gcWCFUrl As String = ""
    Public gcClientCode As String = ""
    Public gcConnParams As String() = {""}
    Public DBLog As CCMService.Common.LogCategory = CCMService.Common.LogCategory.Debug
    Public GblRptID As Integer
    Public GblConfigValues As String() = New String(16) {}
    Public GblEnvironment As String = ""
    Public GblEnvironmentkey As Single
    Public ConnectionType As String = ""
    Public ExecutonPlatform As String = ""
    Public ApexPorts As String() = {""}
    Public SqlErrMessage As String = ""
    Public ApexLicenseType As Object
    Public ApexLicenseNumber As String = ""
    Public ApexLicensedTo As String = ""
    ''' <summary>The signed-in user and password under the names frmRptAll's style-format insert connects with.</summary>
    Public ReadOnly Property gUser As String
        Get
            Return gcUserId
        End Get
    End Property
    Public ReadOnly Property gPwd As String()
        Get
            Return {gcUserPass}
        End Get
    End Property
    Public gprogrammode As String = ""
    Public gREPORT_FILE_NAME As Single
    Public WorkingDirectory As String = ""
    Public gcMsgNoRecords As String = "No records found"
    Public gcMsgTitleError As String = ""
    Public gcShortCutMenuXmlFileNamePrefix As String = ""
    Public Const FORM_RPT_COMMISSION_RECONCILE As String = ""
    Public Const ID_ENQ_SALES As Integer = -1
    Public Const ID_ENQ_DISC_SERIES As Integer = -2
    Public Const ID_ENQ_COMMISSION As Integer = -3
    Public Const ID_ENQ_OVERRIDE As Integer = -4
    Public Const ID_ENQ_OVERRIDE_SERIES As Integer = -5
    Public Const ID_ENQ_DATA_TRANSFER As Integer = -6
    Public Const ID_RATES As Integer = -7
    Public Const mcAddThreadDict As Integer = -11
    Public Const mcAddClientleveProps As Integer = -12
    Public Const mcProgramClientLevelFiles As Integer = -13
    Public Const mcDisplayClientLevelFiles As Integer = -14
    Public Const mcIconText As Integer = -15
    Public Const mcTestGlyphuse As Integer = -16
    Public g_user As New SessionUser
    Public mdParentCtrl As New ParentControl
    Public goDb As New WebData
    Public oall As New WebData

    ''' <summary>The signed-in user of the program frmRptAll's account-type lookup came from.</summary>
    Public Class SessionUser
        Public UserType As String = ""
        Public VecAuth As String = ""
        Public Session As String = ""
        Public SessionKey As String = ""
        Public Tokens As String() = {""}
    End Class

    ''' <summary>The MDI parent's state as that program kept it: whether a child is active, and its error display.</summary>
    Public Class ParentControl
        Public mdiactiveFrm As Boolean
        Public Sub ErrorDetails(ByVal ex As Object, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class

    ''' <summary>The web-service reader of another program: runs the SQL on the signed-in connection and leaves that
    ''' program's success code "00" or the error in p_cResult.</summary>
    Public Class WebData
        Public Function sbFill_table(ByVal p_cSql As String, ByVal p_cUrl As String, ByVal p_cClient As String, ByVal p_cConn As String, ByRef p_cResult As String, ByVal p_cEncrypt As String) As DataTable
            Dim lcMsg As String = ""
            Dim loTable = ReportTable(p_cSql, lcMsg)
            p_cResult = If(lcMsg.StartsWith("99"), "00~", "01~" & lcMsg)
            Return If(loTable, New DataTable)
        End Function
        Public Function GetDataTable(ByVal p_cSql As String, ByVal p_cConn As String, ByVal p_cUser As String, ByVal p_cPassword As String, ByRef p_cResult As String, ByVal p_cMode As String) As DataTable
            Return sbFill_table(p_cSql, "", "", p_cConn, p_cResult, p_cMode)
        End Function
    End Class

    Public NotInheritable Class ConnectionDAL
        Public Shared Function GetDataTable(ByVal p_cSql As String, ByVal p_cGroup As String, ByVal p_cUser As String, ByVal p_cDb As String, ByVal p_cVersion As String, ByVal p_cMode As String) As DataTable
            Return ReportTable(p_cSql)
        End Function
        ''' <summary>Runs a stored procedure with its bind list on the signed-in connection.</summary>
        Public Shared Function RunProcess(ByVal p_cProcedure As String, ByVal p_oBindList As ArrayList, ByVal p_cGroup As String, ByVal p_cUser As String, ByVal p_cDb As String, ByVal p_nType As Integer) As String
            Dim lcMsg As String = ""
            Return Convert.ToString(LD_ExecProcedure(p_cProcedure, p_oBindList, gcUserId, gcUserPass, gcDataString(0), p_nType))
        End Function
        Public Shared Sub CreateAuditTrail(ByVal p_nAction As Integer, ByVal p_cText As String, ByVal p_cLayout As String, ByVal p_bDefault As Boolean)
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, "Layout", p_cText)
        End Sub
    End Class

    Public NotInheritable Class clsdbaccess
        Public Const C_MACTION_BEFORE As String = "Before: "
        Public Const C_MACTION_AFTER As String = "After: "
    End Class

    ''' <summary>Connects to the program's platform, its database: "00" when the signed-in connection answers.</summary>
    Public NotInheritable Class GblCCMService
        Public Shared Function CCMInitconnection(ByVal p_cPort As String, ByVal p_cType As String, ByVal p_cPlatform As String) As String
            Dim lcMsg As String = ""
            ReportTable("select sysdate from dual", lcMsg)
            Return If(lcMsg.StartsWith("99"), "00~", "01~" & lcMsg)
        End Function
    End Class

    ''' <summary>The grid helpers of another program: a grid view's rows as a table, and its export to a file.</summary>
    Public NotInheritable Class CCMUTL
        Public Shared Function GetGridDataTable(ByVal p_oView As DevExpress.XtraGrid.Views.Grid.GridView) As DataTable
            Dim loTable As New DataTable
            For Each loColumn As DevExpress.XtraGrid.Columns.GridColumn In p_oView.Columns
                If loColumn.Visible Then loTable.Columns.Add(loColumn.FieldName)
            Next
            For i = 0 To p_oView.RowCount - 1
                Dim loRow = loTable.NewRow()
                For Each loCol As DataColumn In loTable.Columns
                    loRow(loCol.ColumnName) = p_oView.GetRowCellValue(i, loCol.ColumnName)
                Next
                loTable.Rows.Add(loRow)
            Next
            Return loTable
        End Function
        Public Shared Function ExportExcel(ByVal p_oView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal p_cFile As String, Optional ByVal p_cSeparator As String = "") As Boolean
            If p_cSeparator = "," Then p_oView.ExportToCsv(p_cFile) Else p_oView.ExportToXlsx(p_cFile)
            Return True
        End Function
        Public Shared Sub KillProcessXcopy()
        End Sub
    End Class

    Public NotInheritable Class ReportFormats
        Public Shared ReadOnly FormatNames As String() = {}
    End Class

    Public TmpReportFilePath As String = ""
    Public TmpReportFolderPath As String = ""
    Public g_Lan As String = ""
    Public pnDBName As String = ""
    Public gArrSetting As String() = New String(16) {}
    ''' <summary>Readies a grid view for its report (another program's column layout); the grid keeps the columns of its data.</summary>
    Public Sub SetPLU(ByVal p_oView As DevExpress.XtraGrid.Views.Grid.GridView)
    End Sub
    Public Sub setGVToExcel(ByVal p_oView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal p_cTitle As String)
    End Sub
    ''' <summary>Prints a report file of another program before frmRptAll shows its grid; there is no such file here, so the grid report goes on.</summary>
    Public Function ReportPrintAuditNew(ByVal p_cReport As String, ByRef p_cResult As String) As Boolean
        Return True
    End Function
    Public Function CustomSelect(ByVal p_cSql As String, ByVal p_cType As String, ByVal p_cPlatform As String, ByVal p_cPort As String, ByRef p_cMessage As String, ByVal p_cEnvironment As String) As DataTable
        Return ReportTable(p_cSql, p_cMessage)
    End Function
    Public Function ExecQuery(ByVal p_cSql As String, ByVal p_cMode As String) As DataTable
        Return ReportTable(p_cSql)
    End Function
    Public Function BackSlash(ByVal p_cFolder As String) As String
        Return "\" & p_cFolder
    End Function
    Public Function cffDateValid(ByVal p_oDate As DevExpress.XtraEditors.DateEdit, ByVal p_cMsg As String) As String
        Return ValidateDate(p_oDate, p_cMsg)
    End Function
    Public Function DateFormatReportCtrl(ByVal p_oDate As DevExpress.XtraEditors.DateEdit, ByVal p_cMsg As String) As String
        Return ValidateDate(p_oDate, p_cMsg)
    End Function

    ''' <summary>The spreadsheet window (FrmSpreadSheet.ShowDocument) under the reports' name: the same arguments in the
    ''' same order.</summary>
    Public Sub frmExcelsheet(ByVal p_oTable As DataTable, ByVal p_oOwner As Form, ByVal p_bCompanyHeader As Boolean, ByVal p_oFileName As Object, ByVal p_oFormName As Object, ByVal p_bExportToPdf As Boolean, ByVal p_bAddHeader As Boolean, ByVal p_bHideExport As Boolean)
        FrmSpreadSheet.ShowDocument(p_oTable, CType(p_oOwner, DevExpress.XtraEditors.XtraForm), p_bCompanyHeader, CStr(p_oFileName), CStr(p_oFormName), p_bExportToPdf, p_bAddHeader, p_bHideExport)
    End Sub

    Public Sub ProcMsgErr(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub sbDisplayError(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub ShowErrMsg(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub ErrorFound(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub ShowErrorMessage(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub captureError(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub ExceptionLogging(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub CatchException1(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub C__DBPrc(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub ExportExceptionToFile(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
#End Region

#Region "The MIS, SSL, STCI and brokerage-redemption reports' names for this program's values and helpers"
    ''' <summary>The MIS queries' settings under another program's name: the institute (company) code, the database
    ''' type, and its reader, which runs the SQL on the signed-in connection.</summary>
    Public NotInheritable Class GlobalModule
        Public Shared InstituteCode As String = ""
        Public Shared DatabaseType As String = "ORACLE"
        Public Shared RandomValue As Single
        Public Shared Function GetDataTable(ByVal p_cSql As String, ByVal p_cType As String) As DataTable
            Return ReportTable(p_cSql)
        End Function
    End Class
    Public LD_GlobalDBType As String = "ORACLE"
    Public gnxRand As Single
    Public salt As String = ""
    Public gnxSeed As String = ""
    Public SqlRandomKey As String = ""
    Public SqlEncryptionMode As String = ""
    Public gUserID As String = ""
    Public NotInheritable Class ConstFiles
        Public Const SSLMIS As String = "SSLMIS_"
    End Class
    Public NotInheritable Class REF_TYPE
        Public Const MIS_REPORTS As String = "'MIS_REPORTS'"
    End Class
    ''' <summary>Runs a report's SQL with its salt and seed on the signed-in connection.</summary>
    Public Function LD_GetdatatableDGR(ByVal p_cSql As String, ByVal p_cSalt As String, ByVal p_cSeed As String, ByVal p_cDbType As String, ByVal p_cCondition As String, ByVal p_cGlobalType As String) As DataTable
        Return ReportTable(p_cSql)
    End Function
    Public Function LD_readData(ByVal p_cSql As String, ByVal p_oParams As Object) As DataTable
        Return ReportTable(p_cSql)
    End Function
    ''' <summary>A cell's value as T, or T's default for a null.</summary>
    Public Function LD_CheckNull(Of T)(ByVal p_oValue As Object) As T
        If p_oValue Is Nothing OrElse IsDBNull(p_oValue) Then Return Nothing
        Return CType(p_oValue, T)
    End Function
    ''' <summary>Runs a stored procedure with its parameter list on the signed-in connection and gives its table in a set.</summary>
    Public Function LD_loadFromSP(ByVal p_cProcedure As String, ByVal p_oParams As ArrayList, ByVal p_nType As Integer, ByVal p_oBody As ArrayList, ByRef p_cSql As String) As DataSet
        Dim loData As New DataSet
        Dim loTable = TryCast(LD_ExecProcedure(p_cProcedure, p_oParams, gcUserId, gcUserPass, gcDataString(0), p_nType), DataTable)
        If loTable IsNot Nothing Then loData.Tables.Add(loTable.Copy())
        Return loData
    End Function
    ''' <summary>Exports a grid view's rows for a spreadsheet (frmExcelsheet).</summary>
    Public Sub GridExport(ByVal p_oView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal p_oOwner As Form, ByVal p_bCompanyHeader As Boolean, ByVal p_oFileName As Object, ByVal p_oFormName As Object, ByVal p_bExportToPdf As Boolean, ByVal p_bAddHeader As Boolean, ByVal p_bHideExport As Boolean)
        frmExcelsheet(CCMUTL.GetGridDataTable(p_oView), p_oOwner, p_bCompanyHeader, p_oFileName, p_oFormName, p_bExportToPdf, p_bAddHeader, p_bHideExport)
    End Sub
    Public Sub StylesOfGridView(ByVal p_oView As DevExpress.XtraGrid.Views.Grid.GridView)
        p_oView.OptionsView.ShowGroupPanel = False
    End Sub
    Public Sub ErrorHandler(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub
    Public Sub LogException(ByVal ex As Object, Optional ByVal frm As Object = Nothing)
        CatchOperations(ex, frm)
    End Sub

    ' The brokerage redemption report's connection settings and helpers, of the program it came from.
    Public OFFICETYPEID As String = ""
    Public NotInheritable Class RoleNameList
        Public Const BROKER As String = "BROKER"
    End Class
    Public Function GetOfficeFilter(ByVal p_cColumn As String, ByVal p_cCode As String) As String
        Return ""
    End Function
    Public CorSearchEnableKey As String = ""
    Public CorRefNo As String = ""
    Public ConnType As String = ""
    Public ServerName As String = ""
    Public DatabaseInfo As String() = New String(2) {}
    Public ConnectionTimeOut As String = ""
    Public SchoolName As String = ""
    Public ProgramStartUp As String = ""
    Public ProgramExecFilePath As String = ""
    Public NotInheritable Class ClsDBManager
        Public Shared Function FillTable(ByVal p_cSql As String, ByVal p_cType As String, ByVal p_cServer As String, ByVal p_cDatabase As String, ByRef p_cError As String, ByVal p_cKey As String) As DataTable
            Return ReportTable(p_cSql, p_cError)
        End Function
    End Class
    Public NotInheritable Class ClsVariousActns
        Public Shared Sub ExportToExcel(ByVal p_oTable As DataTable, ByVal p_oOwner As Form, ByVal p_bCompanyHeader As Boolean, ByVal p_oFileName As Object, ByVal p_oFormName As Object, ByVal p_bExportToPdf As Boolean, ByVal p_bAddHeader As Boolean, ByVal p_bHideExport As Boolean)
            frmExcelsheet(p_oTable, p_oOwner, p_bCompanyHeader, p_oFileName, p_oFormName, p_bExportToPdf, p_bAddHeader, p_bHideExport)
        End Sub
    End Class
    ''' <summary>Saves a grid view's rows to the workbook the user named.</summary>
    Public Function LoadExcelForm(ByVal p_oView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal p_cFile As String, ByVal p_cTitle As String) As Boolean
        p_oView.ExportToXlsx(p_cFile)
        Return True
    End Function
#End Region

    ''' <summary>Runs a report's SQL on the signed-in connection; an error leaves its message in p_cMessage.</summary>
    Public Function ReportTable(ByVal p_cSql As String, Optional ByRef p_cMessage As String = "") As DataTable
        Return LD_DataTable(p_cSql, gcUserId, gcUserPass, gcDataString(0), p_cMessage)
    End Function

End Module

Namespace Global.TORVEDOR
    ''' <summary>The lookup kinds that the report screens name when they fill a lookup by its SQL.</summary>
    Public Class clsBusinessBase
        Public Enum eLookUpType
            eDatabase
        End Enum
        Public Enum eRefersTo
            eGENERAL
        End Enum
        Public Enum eControl
            eEDIT
        End Enum
    End Class

    ''' <summary>The download reader of the program the filter control came from: runs the SQL on the signed-in
    ''' connection and leaves that program's success code "00" or the error in p_cResult.</summary>
    Public Class clsDwf
        Public Function GetDataTable(ByVal p_cSql As String, ByVal p_cCompany As String, ByVal p_cUser As String, ByVal p_nFrom As Integer, ByVal p_nTo As Integer, ByVal p_nExchange As Integer, ByRef p_cResult As String) As DataTable
            Dim lcMsg As String = ""
            Dim loTable = Global.WindowsApplication1.ReportMembers.ReportTable(p_cSql, lcMsg)
            p_cResult = If(lcMsg.StartsWith("99"), "00~", "01~" & lcMsg)
            Return loTable
        End Function
    End Class
End Namespace

Namespace My.Resources
    ' The strings of the program the report filter control came from (its captions, messages and lookup SQL); this
    ' program's resource set lacks them, so each reads Nothing by its name.
    Partial Friend Module Resources
        Friend ReadOnly Property Success() As String
            Get
                Return ResourceManager.GetString("Success", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ER_GETADTSTR() As String
            Get
                Return ResourceManager.GetString("ER_GETADTSTR", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_111() As String
            Get
                Return ResourceManager.GetString("msg_111", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_112() As String
            Get
                Return ResourceManager.GetString("msg_112", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_113() As String
            Get
                Return ResourceManager.GetString("msg_113", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_114() As String
            Get
                Return ResourceManager.GetString("msg_114", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_115() As String
            Get
                Return ResourceManager.GetString("msg_115", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_116() As String
            Get
                Return ResourceManager.GetString("msg_116", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_117() As String
            Get
                Return ResourceManager.GetString("msg_117", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_118() As String
            Get
                Return ResourceManager.GetString("msg_118", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_119() As String
            Get
                Return ResourceManager.GetString("msg_119", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_120() As String
            Get
                Return ResourceManager.GetString("msg_120", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_121() As String
            Get
                Return ResourceManager.GetString("msg_121", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_122() As String
            Get
                Return ResourceManager.GetString("msg_122", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_14() As String
            Get
                Return ResourceManager.GetString("msg_14", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_2098() As String
            Get
                Return ResourceManager.GetString("msg_2098", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_2099() As String
            Get
                Return ResourceManager.GetString("msg_2099", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_2100() As String
            Get
                Return ResourceManager.GetString("msg_2100", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_TabAcType() As String
            Get
                Return ResourceManager.GetString("msg_TabAcType", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_TabBranch() As String
            Get
                Return ResourceManager.GetString("msg_TabBranch", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_TabClient() As String
            Get
                Return ResourceManager.GetString("msg_TabClient", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_TabOther() As String
            Get
                Return ResourceManager.GetString("msg_TabOther", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_TabZone() As String
            Get
                Return ResourceManager.GetString("msg_TabZone", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_TabRegion() As String
            Get
                Return ResourceManager.GetString("msg_TabRegion", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property msg_TabFirm() As String
            Get
                Return ResourceManager.GetString("msg_TabFirm", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property grcntcl() As String
            Get
                Return ResourceManager.GetString("grcntcl", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Count() As String
            Get
                Return ResourceManager.GetString("Count", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property comTools() As String
            Get
                Return ResourceManager.GetString("comTools", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property STR_NEWR() As String
            Get
                Return ResourceManager.GetString("STR_NEWR", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property comhelp() As String
            Get
                Return ResourceManager.GetString("comhelp", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property comDelete() As String
            Get
                Return ResourceManager.GetString("comDelete", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property comcan0123() As String
            Get
                Return ResourceManager.GetString("comcan0123", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property closeinward() As String
            Get
                Return ResourceManager.GetString("closeinward", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Openout() As String
            Get
                Return ResourceManager.GetString("Openout", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property comtick() As String
            Get
                Return ResourceManager.GetString("comtick", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property comedit() As String
            Get
                Return ResourceManager.GetString("comedit", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property comNew() As String
            Get
                Return ResourceManager.GetString("comNew", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property comcan() As String
            Get
                Return ResourceManager.GetString("comcan", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property proVer() As String
            Get
                Return ResourceManager.GetString("proVer", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property proDate() As String
            Get
                Return ResourceManager.GetString("proDate", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property com2038() As String
            Get
                Return ResourceManager.GetString("com2038", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property commitfont() As String
            Get
                Return ResourceManager.GetString("commitfont", resourceCulture)
            End Get
        End Property
    End Module
End Namespace

' The filter control's own editors, the field names of its search grids' columns and the values its code fills and
' reads that its designer does not declare; the editors are not placed on the control.
Partial Public Class usrRptComFilter
    Friend WithEvents cmbProcessType As New DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbLevelType As New DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents rPcAccType As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents rPcAccTypeOther1 As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents tPcConDesOther As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents cb_dgno As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Private c1_iDocId As String = "iDocId"
    Private c1_sContactEmail As String = "sContactEmail"
    Private c1_iContactPhone As String = "iContactPhone"
    Private c_iDocNumber As String = "iDocNumber"
    Private c_IDSelect As String = "IDSelect"
    Friend WithEvents cmbParam_1 As New DevExpress.XtraEditors.LookUpEdit
    ''' <summary>The filter's lookup error text (another program's global errmsg, which this program's Enum ERRMSG would hide).</summary>
    Private errmsg As String = ""
    Public bEnterEnquiry As Boolean

    ''' <summary>Shows the rates of the ticked rows in the other program's rate tab, which this control does not have.</summary>
    Private Sub display_rate(ByVal p_oCheck As Object)
    End Sub
    Public bIsPerformanceAsset As Boolean
End Class

Partial Public Class clsletter
    ''' <summary>The letter's data reader under the name clsletter.8.vb calls it: runs the SQL on the given login.</summary>
    Private Function GetDataTable(ByVal p_cSql As String, ByVal p_cUserId As String, ByVal p_cPassword As String, ByVal p_cData As String, ByVal p_cRunnerId As String, ByVal p_cAppName As String) As DataTable
        Return LD_DataTable(p_cSql, p_cUserId, p_cPassword, p_cData, "")
    End Function
End Class


' frmRptAll's own report state and the steps its toolbar and load call, which its pieces name and none holds.
Partial Public Class frmRptAll
    Private p_datarpt1 As DataTable
    Private p_clsRpt As clsReport
    Private p_ClsLetter As clsletter
    Private m_pcFileName As String = ""
    Private strFilterTyp As String = ""
    Private p_bActiveForm As Boolean
    Private p_bOldRptRecord As Boolean
    Private toolbar As LDToolBar
    ''' <summary>The data source its style-format insert connects to (the module's gConn is another screen's connection object).</summary>
    Private ReadOnly Property gconn As String
        Get
            Return gcDataString(0)
        End Get
    End Property

    ''' <summary>The report chosen by the menu item, under the names ShowReport and the grid setup read it.</summary>
    Private ReadOnly Property intMenuIndex As Integer
        Get
            Return CInt(pnMenuIndex)
        End Get
    End Property
    Private ReadOnly Property myIndex As Integer
        Get
            Return CInt(pnMenuIndex)
        End Get
    End Property

    ''' <summary>The toolbar's Refresh: shows the menu item's report on the grid.</summary>
    Private Sub FrmRefresh()
        ShowReport()
    End Sub
    ''' <summary>The toolbar's Export: the grid's rows to a spreadsheet (report_csv).</summary>
    Private Sub FrmExceldata()
        report_csv()
    End Sub
    ''' <summary>The toolbar's Print: the grid's print preview.</summary>
    Private Sub FrmPrintGridView()
        grConMain.ShowPrintPreview()
    End Sub
    Private Sub pGrid()
    End Sub
    Private Sub FillClient()
    End Sub
    ''' <summary>Shows the report box of the items whose report (ShowReport's clsReport routine) builds its SQL for the kind
    ''' picked there, with the kinds that routine names (TeleAuditorRpt, ComrptFatca, CDDClientDetailsRpt, CIPClientDetails,
    ''' UtiUIDAuthDetailsRpt).</summary>
    Private Sub ReportReload()
        Dim kinds As String()
        Select Case intMenuIndex
            Case 47 : kinds = {"Telecaller / Auditor Report"}
            Case 48 : kinds = {"FATCA Details Report"}
            Case 51 : kinds = {"Prior 90 days", "Overdue Report", "Panwise Report", "CDD Report", "AUM aggregation"}
            Case 53 : kinds = {"Renewal (30 days)", "Renewal (90 days)- PMS", "Overdue Report", "History report", "CIP Report"}
            Case 54 : kinds = {"UID Auth Status", "UID Bulk Update"}
            Case Else : Exit Sub
        End Select
        CboReport.Properties.Items.AddRange(kinds)
        CboReport.Width = 160
        lblreport.Visible = True
        CboReport.Visible = True
    End Sub
    Private Sub Clear()
    End Sub
End Class
Partial Public Class frmLogin
    ''' <summary>The list that another program's login kept for a report lookup, described by its XML (from the hidden string
    ''' table, so empty here): an empty list.</summary>
    Public Function GetList(ByVal p_cXml As String, ByVal p_cSession As String, ByVal p_cKey As String, ByVal p_cToken As String, ByVal p_cCount As String, ByVal p_cUserType As String) As DataTable
        Return New DataTable
    End Function
End Class

Partial Public Class frmcomrpt
    ''' <summary>The button whose confirmed close the screen records: its Exit button.</summary>
    Private Function btnFiltExport() As DevExpress.XtraEditors.SimpleButton
        Return btnExit
    End Function
End Class

Partial Public Class ActionAudit
    ''' <summary>Records an action of a screen's button under its name and caption, as a menu item's.</summary>
    Public Sub RegisterAction(ByVal actiontype As UserAction, ByVal button As DevExpress.XtraEditors.SimpleButton)
        If button IsNot Nothing Then RegisterAction(actiontype, button.Name, button.Text)
    End Sub
End Class

' The report methods as frmcomrpt calls them: with the report's name (or an empty text) after the arguments the built
' methods take; the name only titles the output, so each hands on to the built method.
Partial Public Class clsReport
    Public Function ComRptUti10(p_cdpid As String, p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer, p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String, p_cServeroutput As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String, Optional ByVal p_cReportName As String = "") As DataTable
        Return ComRptUti10(p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString)
    End Function
    Public Function ComRptutiKRA(p_cdpid As String, p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer, p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String, p_cServeroutput As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String, Optional ByVal p_cMenuText As String = "") As DataTable
        Return ComRptutiKRA(p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString)
    End Function
    Public Function ComRptAgeing(p_cdpid As String, p_nMenuindex As Int32, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Int32, p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String, p_cServeroutput As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String, P_ucccode As String, Optional ByVal p_cReportName As String = "") As DataTable
        Return ComRptAgeing(p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, P_ucccode)
    End Function
    Public Function UCCExpRpt(p_cdpid As String, p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer, p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String, p_cServeroutput As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String, Optional ByVal p_CheckState As String = Nothing, Optional ByVal p_cReportName As String = "") As Data.DataTable
        Return UCCExpRpt(p_cdpid, p_nMenuindex, p_cFilename, p_cOutputoption, p_cFromDate, p_cTodate, p_nEntireClient, p_cClientSelection, p_cClientFrom, p_cClientTo, p_cUdsstr, p_cUdscond, p_cReportcond, p_cLocalOutput, p_cServeroutput, p_cUserId, p_cUserPassword, p_cDatabaseString, p_CheckState)
    End Function
End Class

Namespace My
    Partial Friend Module MyProject
        Partial Friend NotInheritable Class MyForms
            ''' <summary>The menu form under the name frmRptAll's load gives it (MainMenuForm.frmMain).</summary>
            Public ReadOnly Property frmMain As frmMenu
                Get
                    Return frmMenu
                End Get
            End Property
        End Class
    End Module
End Namespace

Partial Public Class clsReport
    ''' <summary>The reports' browser user agent: the client sends none.</summary>
    Private p_cBrowserUserAgent As String = ""
    Private oclsExecute As New ReportExecutor

    Private Sub LogException(ByVal ex As Object, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub

    ''' <summary>Runs the SQL that clsClientReports builds on the given login.</summary>
    Private Class ReportExecutor
        Public Function fnGetTableFromDB(ByVal p_cSql As String, ByVal p_cUserId As String, ByVal p_cPassword As String, ByVal p_cData As String, ByRef p_cError As String, ByVal p_cAgent As String) As DataTable
            Return LD_DataTable(p_cSql, p_cUserId, p_cPassword, p_cData, p_cError)
        End Function
    End Class
End Class

Partial Public Class frmSSLMISReport
    ''' <summary>The database type(s) its readers name (the type System.Data.DbType would take the name).</summary>
    Private DBType As String() = {"ORACLE"}
    ''' <summary>The folder it saves its spreadsheet to: the program's folder (the class LDCommon would take the name).</summary>
    Private ReadOnly Property LDcommon As String
        Get
            Return Application.StartupPath
        End Get
    End Property
End Class

Partial Public Class frmRptAccountSummary
    ''' <summary>The total's label, which the other designer version (frmRptAccountSummary.3.Designer.vb) places.</summary>
    Friend WithEvents lblTotal As New DevExpress.XtraEditors.LabelControl
End Class

Partial Public Class frmAuditLDReports
    ''' <summary>The fields of the container and the two group boxes that frmAuditLDReports.Designer.vb lays out and
    ''' frmAuditLDReports.2.Designer.vb does not declare.</summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents gbAccountingDate As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
End Class

Partial Friend Class FrmAuditLdReports_Helper
    ''' <summary>The query of the report's grid, which FillGridDetails asks for under this name: the helper's own
    ''' GetDataQuery (FillOwnCode_Query reads the same query), for the report type its SetReportType, which
    ''' nothing else called, reads from the boxes.</summary>
    Friend Function FillGridDetails_Query() As String
        SetReportType()
        Return GetDataQuery()
    End Function
End Class


Namespace My.Resources
    ''' <summary>The account summary's font names, read by name from the resource set, which lacks them.</summary>
    Friend NotInheritable Class ResMessages
        Friend Shared ReadOnly Property FontKalamName As String
            Get
                Return If(Resources.ResourceManager.GetString("FontKalamName"), Control.DefaultFont.Name)
            End Get
        End Property
    End Class
End Namespace

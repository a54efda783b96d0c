' Members of the L&D audit trail report (frmAuditLDTrailReports) that its pieces call and no file declares: they came
' from another program, whose globals, data reader, error handlers, report folder and layout store they name. Each is
' written from its callers: the data readers run their SQL through LD_DataTable on the signed-in connection (ReportTable),
' the error handlers hand on to CatchOperations, the menu form is this program's, the company's details are the ones
' the login read (gCompanyinfo) and the texts read by number come from the hidden string table (left empty).
Imports System.Runtime.CompilerServices

Partial Public Class frmAuditLDTrailReports
    Public Delegate Sub SearchDataEventHandler()
    Private Delegate Sub ReportNotificationEventHandler()
    Private Delegate Sub ReportRefreshedEventHandler()
    Private Delegate Sub ActionCreateNewHandler()
    Public Delegate Sub enablerecordEventHandler()
    Public Delegate Sub nonqueryonopenEventHandler()

#Region "The report's data"
    ''' <summary>The rows the last Refresh read (Excel exports them).</summary>
    Private Property objdtBankTxns As DataTable
        Get
            Return dtData
        End Get
        Set(value As DataTable)
            dtData = value
        End Set
    End Property
    Private boolAudBankDetailsdtDataLoaded As Boolean
    ''' <summary>The database kind whose queries the account look-up encrypts: this program sends them plain.</summary>
    Private dbtype As String = ""
    Private rndNumber As String = ""

    ''' <summary>Refresh reads the report of the chosen dates and filters (LoadAuditBanktDetailsReport).</summary>
    Private Sub PickdataBeforeExecute()
        LoadAuditBanktDetailsReport()
    End Sub

    Private Function ExecuteSql(ByVal p_cSql As String, ByVal p_cDbType As String) As DataTable
        Return ReportTable(p_cSql)
    End Function

    ''' <summary>The other program's query settings: no salt, no encryption, the signed-in data source.</summary>
    Private Class CommonLogic
        Public Shared gEncryptQuery As String = ""
        Public Shared gQuerySalt As String = ""
        Public Shared gDBSchema As String = ""
        Public Shared gDecryptKey As String = ""
        Public Shared ReadOnly Property gDBServers As String()
            Get
                Return gcDataString
            End Get
        End Property
        Public Shared Sub HandleException(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class

    ''' <summary>The other program's data reader: runs the SQL on the signed-in connection, its error in p_cError.</summary>
    Private Class AdoReader
        Public Function PopulateDataTable(ByVal p_cSql As String, ByVal p_cSchema As String, ByVal p_cKey As String, ByVal p_cServer As String, ByRef p_cError As String, ByVal p_cEncrypt As String) As DataTable
            Return ReportTable(p_cSql, p_cError)
        End Function
    End Class
    Private ReadOnly gclsADO As New AdoReader
#End Region

#Region "The menu, the form and its errors"
    ''' <summary>The menu form whose items the screen gives back when it closes.</summary>
    Private ReadOnly Property mdifrmAuditTrailReports As frmMenu
        Get
            Return My.Forms.frmMain
        End Get
    End Property

    ''' <summary>The screen has no broker code box (its designer declares none), so there is no list to fill.</summary>
    Private Sub fo_LoadAllBrokerCode()
    End Sub

    ''' <summary>The screen is one of the menu's MDI children: closing it leaves no handle of its own to give back.</summary>
    Private Sub Release_Form_Handle()
    End Sub

    ''' <summary>Ctrl+Escape's Exit, which the key handler calls without the click's arguments.</summary>
    Private Sub cmdExit_Click()
        cmdExit_Click(cmdExit, EventArgs.Empty)
    End Sub

    Private Sub ProcessError(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub pbExceptionHandling(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub FunctionError(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
#End Region

#Region "Print and Excel"
    ''' <summary>Print's preview needs no other window to be opened first.</summary>
    Private Sub CFOpenForm()
    End Sub

    ''' <summary>The company the login read (frmLogin's SetCompany: name, address lines, state, city, pin).</summary>
    Private Shared Function CompanyInfo(ByVal index As Integer) As String
        Return If(gCompanyinfo.Count >= index, CStr(gCompanyinfo(index)), "")
    End Function
    Private ReadOnly Property GetCustomCompFullName As String
        Get
            Return CompanyInfo(1)
        End Get
    End Property
    Private ReadOnly Property GetCompAdd1 As String
        Get
            Return CompanyInfo(2)
        End Get
    End Property
    Private ReadOnly Property GetCompAdd2 As String
        Get
            Return CompanyInfo(3)
        End Get
    End Property
    Private ReadOnly Property GetCompAdd3 As String
        Get
            Return CompanyInfo(4)
        End Get
    End Property
    Private ReadOnly Property GetCompState As String
        Get
            Return CompanyInfo(5)
        End Get
    End Property
    Private ReadOnly Property GetCompCity As String
        Get
            Return CompanyInfo(6)
        End Get
    End Property
    Private ReadOnly Property GetCompPinCode As String
        Get
            Return CompanyInfo(7)
        End Get
    End Property
    ''' <summary>The Excel export's title line: the company's name.</summary>
    Private ReadOnly Property ReportCompHeader As String
        Get
            Return GetCustomCompFullName
        End Get
    End Property
    ''' <summary>The texts the screen reads by number from the other program's language table (the hidden string table).</summary>
    Private Shared Function LookupLangFieldName(ByVal n As Integer) As String
        Return If(StringTable.GetString(n), "")
    End Function

    ''' <summary>The wait window's caption while Excel is filled.</summary>
    Private ReadOnly Property MultiThreadKey As String
        Get
            Return Text
        End Get
    End Property

    ''' <summary>The report folder the Excel export writes its files to: the system's temporary folder.</summary>
    Private NotInheritable Class D3ReportKey
        Public Shared ReadOnly Property ReportPath As String
            Get
                Return IO.Path.GetTempPath().TrimEnd(IO.Path.DirectorySeparatorChar)
            End Get
        End Property
        Public Shared ReadOnly Property CurrentTempPath As String
            Get
                Return ReportPath
            End Get
        End Property
        Public Shared ReportType As String = ""
        Public Shared Sub CheckReportPath()
            IO.Directory.CreateDirectory(ReportPath)
        End Sub
    End Class
#End Region

#Region "The grid's layout menu (the other program's layout store)"
    Private Const gcCBDM_CHG_OCCUR_BY As String = "CBDM_CHG_OCCUR_BY"
    Private Const gcCBDM_CHG_OCCUR_AT As String = "CBDM_CHG_OCCUR_AT"
    Private Const gcExt As String = ".xml"
    Private Const gcDelimiter As String = "~"
    Private Const gcSUMMARYTYPEINT As String = "INT"
    Private Const gcSUMMARYTYPEDEC As String = "DEC"
    Private Const gcSUMMARYTYPEDATE As String = "DATE"
    Private Const gcSUMMARYTYPESTRING As String = "STRING"
    Private Const gcD2CommaFormat As String = "#,##0.00"
    Private Const gcN4CommaFormat As String = "#,##0.0000"
    Private Const gcSumCaption As String = "Sum:"
    Private Const gcEXPMETHOD As String = "METHOD"
    Private Const gcEXPRESSION2 As String = "0"
    Private Const gcEncrypteSql As String = ""
    Private Const gcONEYES As String = "1"
    Private Const gcGuiPartTable As String = " -- "
    Private gnGuiPartTableValues As Single
    Private Const gcFunctionSuccess As String = "00"
    Private Const gcTSSCCM As String = "CCM"
    Private Const gcDataExpression As String = "DATA_EXPRESSION"
    Private Const gcVACREPORTDYNQUERY As String = "DP_LD_TRAIL"
    Private Const gcVEchtml As String = ""
    Private Const gcVacColRepId As String = "REPORT_ID="
    Private Const gcSLGJ As String = "7"
    Private Const gcVColClientcode As String = "USER_ID="
    Private Const gcVColReportname As String = "COL_NAME="
    Private Const gcVColReportemaxcaption As String = "CAPTION="
    Private Const gcVColReportExpression As String = "DATA_EXPRESSION="
    Private Const gcVColReportsummaryType As String = "SUMMARY_TYPE="
    Private Const gcVColReportLayoutname As String = "LAYOUT_NAME="
    Private Const gcVColfieldwidth As String = "FIELD_WIDTH="
    Private Const gcVColCalcPoint As String = "CALC_POINT="
    Private Const gcVColexpcalcpoint As String = "CALC_POINT"
    Private Const gcVACINSRTQUERYWITHSEQ As String = "INSERT"
    Private ReadOnly goclsCustomerServiceCCM As Object = Nothing
    Private ReadOnly gaDbOwner As String() = {""}
    ''' <summary>The folder the grid's layouts are saved to: the program's own folder.</summary>
    Private ReadOnly Property gcInitialPath As String
        Get
            Return Wk_gpath
        End Get
    End Property

    ''' <summary>The other program's layout store of calculated columns (DP_LD_TRAIL), which this database lacks: its
    ''' read runs the SQL, its writes answer that the store is not served.</summary>
    Private NotInheritable Class clsGrid
        Public Shared Function foGetLayoutDetails(ByVal p_cSql As String, ByVal p_cClient As String, ByVal p_oService As Object, ByVal p_cOwner As String, ByRef p_cMessage As String, ByVal p_cEncrypt As String) As DataTable
            Dim lcError As String = ""
            Dim loTable = ReportTable(p_cSql, lcError)
            p_cMessage = If(lcError = "", gcFunctionSuccess, "01" & lcError)
            Return loTable
        End Function
        Public Shared Function PfnCreateInsertQuery(ByVal p_cQuery As String, ByVal p_aDetails As ArrayList, ByVal p_cClient As String, ByVal p_oService As Object, ByVal p_cOwner As String, ByVal p_nType As Integer) As String
            Return "01The layout store of calculated columns is another program's and is not served here."
        End Function
        Public Shared Sub pfnUpdateLayoutDetails(ByVal p_nReportId As Integer, ByVal p_cFile As String, ByVal p_cLayout As String, ByVal p_bDefault As Boolean)
        End Sub
    End Class
#End Region
End Class

''' <summary>The audit trail report's error handler as an extension of the exception (ex.ToCatch(form)).</summary>
Public Module AuditTrailReportExtensions
    <Extension()>
    Public Sub ToCatch(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
End Module

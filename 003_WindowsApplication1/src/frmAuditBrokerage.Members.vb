' Members of the client brokerage audit (frmAuditBrokerage) that its pieces call and no file declares. Its pieces came
' from another program (a remittance back office's commission audit, written for SQL Server), whose globals, texts,
' voucher grid columns, data engine and layout service they name. Each is written from its callers: the data readers
' run their SQL through LD_DataTable on the signed-in connection (ReportTable), the errors hand on to CatchOperations,
' the menu form is this program's, the company's details are the ones the login read (gCompanyinfo); the designer's
' texts that the file holds only as numbered names (C_NullN, CLN, C_AppName, C_DateFormat) are its stripped strings
' and stay empty; the other program's layout service answers that it is not served.
Partial Public Class frmAuditBrokerage
    Public Delegate Sub BeforeQuickOrderEventHandler()
    Public Delegate Sub RefreshEventHandler()
    Private Delegate Sub BrokerageGridViewSelectionChanged()
    Private Delegate Sub BrokerageTabSelectionChanged()
    Public Delegate Sub ExitClickEventHandler()
    Public Delegate Sub ExcelClickEventHandler()

#Region "The designer's stripped texts"
    Private Const C_AppName As String = Nothing
    Private Const C_DateFormat As String = Nothing
    Private Const CL1 As String = Nothing
    Private Const CL2 As String = Nothing
    Private Const CL3 As String = Nothing
    Private Const CL4 As String = Nothing
    Private Const CL5 As String = Nothing
    Private Const CL6 As String = Nothing
    Private Const CL7 As String = Nothing
    Private Const CL8 As String = Nothing
    Private Const CL9 As String = Nothing
    Private Const CL10 As String = Nothing
    Private Const CL11 As String = Nothing
    Private Const CL12 As String = Nothing
    Private Const CL13 As String = Nothing
    Private Const CL14 As String = Nothing
    Private Const CL15 As String = Nothing
    Private Const CL16 As String = Nothing
    Private Const CL17 As String = Nothing
    Private Const CL18 As String = Nothing
    Private Const CL19 As String = Nothing
    Private Const CL20 As String = Nothing
    Private Const CL21 As String = Nothing
    Private Const C_Null12 As String = Nothing
    Private Const C_Null13 As String = Nothing
    Private Const C_Null14 As String = Nothing
    Private Const C_Null15 As String = Nothing
    Private Const C_Null16 As String = Nothing
    Private Const C_Null17 As String = Nothing
    Private Const C_Null18 As String = Nothing
    Private Const C_Null19 As String = Nothing
    Private Const C_Null20 As String = Nothing
    Private Const C_Null21 As String = Nothing
    Private Const C_Null22 As String = Nothing
    Private Const C_Null23 As String = Nothing
    Private Const C_Null24 As String = Nothing
    Private Const C_Null25 As String = Nothing
    Private Const C_Null26 As String = Nothing
    Private Const C_Null27 As String = Nothing
    Private Const C_Null28 As String = Nothing
    Private Const C_Null29 As String = Nothing
    Private Const C_Null30 As String = Nothing
    Private Const C_Null31 As String = Nothing
    Private Const C_Null32 As String = Nothing
    Private Const C_Null33 As String = Nothing
    Private Const C_Null34 As String = Nothing
    Private Const C_Null35 As String = Nothing
    Private Const C_Null36 As String = Nothing
    Private Const C_Null37 As String = Nothing
    Private Const C_Null38 As String = Nothing
    Private Const C_Null39 As String = Nothing
    Private Const C_Null40 As String = Nothing
    Private Const C_Null41 As String = Nothing
    Private Const C_Null42 As String = Nothing
    Private Const C_Null43 As String = Nothing
    Private Const C_Null44 As String = Nothing
    Private Const C_Null45 As String = Nothing
    Private Const C_Null46 As String = Nothing
    Private Const C_Null47 As String = Nothing
    Private Const C_Null48 As String = Nothing
    Private Const C_Null49 As String = Nothing
    Private Const C_Null50 As String = Nothing
    Private Const C_Null51 As String = Nothing
    Private Const C_Null52 As String = Nothing
    Private Const C_Null53 As String = Nothing
    Private Const C_Null54 As String = Nothing
    Private Const C_Null55 As String = Nothing
    Private Const C_Null56 As String = Nothing
    Private Const C_Null57 As String = Nothing
    Private Const C_Null58 As String = Nothing
    Private Const C_Null59 As String = Nothing
    Private Const C_Null60 As String = Nothing
    Private Const C_Null61 As String = Nothing
    Private Const C_Null62 As String = Nothing
    Private Const C_Null63 As String = Nothing
    Private Const C_Null64 As String = Nothing
    Private Const C_Null65 As String = Nothing
    Private Const C_Null66 As String = Nothing
    Private Const C_Null67 As String = Nothing
    Private Const C_Null68 As String = Nothing
    Private Const C_Null69 As String = Nothing
    Private Const C_Null70 As String = Nothing
    Private Const C_Null71 As String = Nothing
    Private Const C_Null72 As String = Nothing
#End Region

#Region "The other program's voucher grid columns, which this screen's grid lacks (the cell style compares them)"
    Private ReadOnly clmnAccName As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnAccountNunmer As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnActualRate As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnAmount As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnAmountMO As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnAmountSheet2 As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnAmountVoucher As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnAuditAC As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnAuditACMO As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnAuditACNme As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnAuditACNmeMO As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnAudtAC As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnAudtACNme As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnChequeNo As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnChequenoSheet2 As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnDrCr As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnDrCrHallPrint As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnDrCrMO As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnDrCrSheet2 As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnDrCrVoucher As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnExclusive8PerLess As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnExclvoughall As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnFileNo As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnFileNoSheet2 As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnMeetingMonth As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnMeetingYear As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnNarration As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnNarrationMO As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnNarrationSheet2 As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnNarrationVoucher As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnOtherDeduct As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnOtherDeductionSheet2 As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnPArtyNme As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnPCNo91 As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnPCNoMO As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnPCno As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnPaidToSwisherSheet2 As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnPaidtoSwisher As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnPartyName As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnPartyNmeMO As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnPayModes As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnPaymentMode As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheet1AcutualRate As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheet1Amount As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheet1CB As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheet1File As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheet1Narration As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheet1OtherDeduction As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheet1PaidToSwisher As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheet1tot As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheet2pcno As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheet4AccName As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheet4AccNo As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheet4Amount As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheet4DrCr As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheet4Narration As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheet4Party As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheetCB As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheetFile As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheetMeetingMonth As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnSheetMeetingYear As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnShtHallVchFile As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnTotal As New DevExpress.XtraGrid.Columns.GridColumn
    Private ReadOnly clmnVoucherFileNumber As New DevExpress.XtraGrid.Columns.GridColumn
#End Region

#Region "The report's state and the other program's settings"
    Private dtAuditBankDetails As DataTable
    Private blnDataLoadedProperly As Boolean
    ''' <summary>Exit's confirmation (bolResetDisplay) is what lets the form close.</summary>
    Private ReadOnly Property mblnCloseMe As Boolean
        Get
            Return bolResetDisplay
        End Get
    End Property
    ''' <summary>The other program's environment and data source names: this program has one signed-in connection.</summary>
    Private Const Gbl_Env As String = "AGENT"
    Private Const GmodDefault_Agent As String = ""
    Private Const Gbl_nonChilkat As String = "NONCHILKAT"
    Private Const GmodDefault As String = ""
    Private Const GmodDefault_Host As String = ""
    Private Const Gbl_RandomLogChar As String = " -- "
    Private Gbl_RndnumberSQLScript As String = ""
    Private Const GstrReportCode As String = ""
    Private Const GstrReportCode_PaymentReport As String = ""
    Private ReadOnly Property GstrDatabaseNames As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private Const cterData As String = ""
    Private glLDRandomMsg As String = ""
    Private Const DESCRIPTION As String = "DESCRIPTION"
    ''' <summary>The account look-up's query (the account's description by its code), which the other program kept.</summary>
    Private NotInheritable Class clsCashDescription
        Public Const CASH_DESCRIPTION As String = "Select CodeLabel DESCRIPTION from tblcodereference where codetype = 'BANK' and code = '"
    End Class
    Private Const CAPTION_WARNING As String = "Warning - "
    Private Const MESSAGE_EXITCONFIRM As String = "Do you want to exit?"
    Private Const NO_RECORDS_FOUND As String = "No records found"
    Private Const REQUIRED_STARTDATE As String = "Date From cannot be empty"
    Private Const REQUIRED_ENDDATE As String = "Date To cannot be empty"
    ''' <summary>The report types, in the order LoadAuditCommissionData's cases name them.</summary>
    Private Const KEY_CHOOSE As String = "Audit Commission Result"
    Private Const CRUD_MODIFY As String = "Audit Commission Pending"
    Private Const CRUD_ADD As String = "Audit Commission"
    Private Const CRUD_Delete As String = "EX+ECheck"
    Private Const CRUD_Authorize As String = "All"
    Private Const gc_Caption As String = "CCM - "
    Private Const gc_GRID As String = ".xml"
    Private Const gc_Currency As String = "#,##0.00"
    Private Const gc_cSplit As String = "~"
    Private Const gc_ALIGNTEXT As String = "TEXT"
    Private Const gc_SUMMARYSTRING As String = "STRING"
    Private Const gc_SUMMARYCOUNT As String = "COUNT"
    Private Const gc_SUMMARYDATE As String = "DATE"
    Private Const gc_SUMMARYDATETIME As String = "DATETIME"
    Private Const gc_Success As String = "00"
    Private Const gc_UXL_PACKAGE_NAME As String = "PACKAGE_NAME"
    Private Const gc_Broker As String = ""
    Private Const gc_PassCode As String = ""
    Private Const gc_Run_Mode As String = ""
    Private gc_Module_Name As String = ""
    Private ReadOnly gc_ClientPath As String() = {""}
    Private ReadOnly Property gc_ApplicationPath As String
        Get
            Return Wk_gpath
        End Get
    End Property
    Private ReadOnly Property frmMDIMain As frmMenu
        Get
            Return My.Forms.frmMain
        End Get
    End Property
    Private NotInheritable Class Enumerations
        Public NotInheritable Class Language
            ''' <summary>The wait window's caption.</summary>
            Public Const cWait1 As String = "Please wait"
        End Class
    End Class
#End Region

#Region "The form's routines under the names its pieces call"
    ''' <summary>Load fills the show-details, report-type and style lists (their routines nothing else called).</summary>
    Private Sub setupdateRangeComboBox()
        PopulateShowDetails()
    End Sub
    Private Sub SetupBrokerageTabChanged()
        PopulatReportType()
    End Sub
    Private Sub setupExportWithFormatsComboBox()
        LoadStyleformats()
    End Sub
    ''' <summary>Refresh reads the chosen report (LoadAuditCommissionData).</summary>
    Private Sub RefreshFrm()
        LoadAuditCommissionData()
    End Sub
    ''' <summary>The screen is one of the menu's MDI children: closing it leaves nothing of its own to release.</summary>
    Private Sub CloseCleanup()
    End Sub
    Private Sub cmdExit_Click()
        cmdExit_Click(cmdExit, EventArgs.Empty)
    End Sub
    Private Sub SaveFileGrid(ByVal p_oView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal p_oOwner As Form, ByVal p_bShow As Boolean, ByVal p_o1 As Object, ByVal p_o2 As Object, ByVal p_b1 As Boolean, ByVal p_b2 As Boolean, ByVal p_b3 As Boolean)
        GridExport(p_oView, p_oOwner, p_bShow, p_o1, p_o2, p_b1, p_b2, p_b3)
    End Sub
    Private Sub HandleFormException(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub CatchExp(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
#End Region

#Region "Data and the other program's services"
    Private Function GetDataTableCommand(ByVal p_cSql As String, ByVal p_cData As String) As DataTable
        Return ReportTable(p_cSql)
    End Function
    ''' <summary>The other program's data engine: runs the report's SQL on the signed-in connection.</summary>
    Private NotInheritable Class OBJDBENGINE
        Public Shared Function ExecuteProcedure(ByVal p_cSql As String, ByVal p_cHost As String, ByVal p_cReport As String, ByVal p_cDatabase As String, ByRef p_cMessage As String, ByVal p_cMode As String) As DataTable
            Return ReportTable(p_cSql, p_cMessage)
        End Function
    End Class
    Private Const NotServed As String = "The layout service of calculated columns is another program's and is not served here."
    Private Function ControlEntityToService(ByVal p_cSql As String, ByVal p_cBroker As String, ByVal p_cPass As String, ByVal p_cPath As String, ByRef p_cReturn As String, ByVal p_cMode As String) As DataTable
        p_cReturn = "01" & NotServed
        Return New DataTable
    End Function
    Private Function Output(ByVal p_cFunction As String, ByVal p_aColumns As ArrayList, ByVal p_cBroker As String, ByVal p_cPass As String, ByVal p_cPath As String, ByVal p_nType As Integer) As String
        Return "01" & NotServed
    End Function
    Private Function UXL_INSERT_OR_UPDATELAYOUT(ByVal p_nReport As Integer, ByVal p_cFile As String, ByVal p_cLayout As String, ByVal p_bDefault As Boolean) As Boolean
        Return False
    End Function
    ''' <summary>Print's page set-up, error handler and the company's details (the ones the login read).</summary>
    Private NotInheritable Class CommonFn
        Public Shared Sub SetLandscapeWithPaper()
        End Sub
        Public Shared Sub HandleException(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
        Public NotInheritable Class CompanyDetails
            Private Shared Function Item(ByVal index As Integer) As String
                Return If(gCompanyinfo.Count >= index, CStr(gCompanyinfo(index)), "")
            End Function
            Public Shared ReadOnly Property companyname As String
                Get
                    Return Item(1)
                End Get
            End Property
            Public Shared ReadOnly Property Address1 As String
                Get
                    Return Item(2)
                End Get
            End Property
            Public Shared ReadOnly Property Address2 As String
                Get
                    Return Item(3)
                End Get
            End Property
            Public Shared ReadOnly Property Address3 As String
                Get
                    Return Item(4)
                End Get
            End Property
            Public Shared ReadOnly Property State As String
                Get
                    Return Item(5)
                End Get
            End Property
            Public Shared ReadOnly Property CityPinCode As String
                Get
                    Return Item(6) & " " & Item(7)
                End Get
            End Property
            Public Shared ReadOnly Property Country As String = ""
        End Class
    End Class
#End Region
End Class

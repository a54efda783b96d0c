' Members of the data mismatch report (FrmDatamismatchReport) that its pieces call and no file declares: they came from
' other programs (a depository back office's comparison screen), whose globals, toolbar texts, data readers, file
' transfer, report server and browse store they name. Each is written from its callers: the data readers run their SQL
' through LD_DataTable on the signed-in connection (ReportTable), the error handlers hand on to CatchOperations, the
' menu form is this program's, and the other program's servers (its report server, file transfer, browse store and
' mail) answer that they are not served here.
Partial Public Class FrmDatamismatchReport

#Region "The signed-in unit and the other program's settings"
    ''' <summary>The L&D unit and subtype the screen's title names: this program signs in with neither.</summary>
    Private ReadOnly gsLDCode As String = ""
    Private ReadOnly gsLDsubtype As String = ""
    ''' <summary>The queries go plain to the signed-in connection (no encryption, no salt).</summary>
    Private ReadOnly gsSqlEncrypt As String = "NO"
    Private gsSqlSalt As String = ""
    Private ReadOnly EncryptionEnabled As String = ""
    Private encryptdigit As Single
    Private gQueryToken As String = ""
    Private ReadOnly gServerType As String = ""
    Private ReadOnly gModuleName As String = "DATAMISMATCH"
    Private ReadOnly gconnectionstringclient As String = ""
    Private ReadOnly gLicenseInfo As String() = {""}
    Private ReadOnly ConstCDSL As String = "CDSL"
    Private ReadOnly glbAgefrom As String = "Age From"
    Private ReadOnly glbAgeTo As String = "Age To"
    Private ReadOnly gStrVBNumericFormat As String = "#,##0.00"
    Private ReadOnly gStrVBCurrencyFormat As String = "#,##0.00"
    Private ReadOnly c_Message001 As String = "Do you want to close this window?"
    Private ReadOnly RES000 As String = "00"
    Private ReadOnly gstrStationID As String = ""
    Private ReadOnly DOMESTICSTATION As String = ""
    ''' <summary>The folders the screen writes its files to and reads its layouts from: the program's own folder.</summary>
    Private ReadOnly Property PubDocumentPath As String
        Get
            Return Wk_gpath
        End Get
    End Property
    Private ReadOnly Property gstrServerApplicationPath As String
        Get
            Return Wk_gpath
        End Get
    End Property
    Private ReadOnly Property gLayoutPath As String
        Get
            Return Wk_gpath
        End Get
    End Property
    Private ReadOnly Property SpoolFolder As String
        Get
            Return Wk_gpath
        End Get
    End Property
    Private ReadOnly Property PATH_LDMISMATCH As String
        Get
            Return Wk_gpath & "LdMisMatch.xls"
        End Get
    End Property
    Private ReadOnly PubRcvSftpCPK_CDSL_cms As String = ""
    Private ReadOnly PubDeciphIP As String = ""
    Private ReadOnly ftpcms As String = ""
    Private ReadOnly PubDciphUserName As String() = {""}
    Private ReadOnly gstrDBServer As String = ""
    Private ReadOnly Property gstrDBPassword As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private ReadOnly Property FrmMain As frmMenu
        Get
            Return My.Forms.frmMain
        End Get
    End Property
#End Region

#Region "Data readers"
    Private Function getDataSet(ByVal p_cSql As String, ByVal p_cEncrypt As String) As DataTable
        Return ReportTable(p_cSql)
    End Function
    Private Function GetSecurityDatatableUsingQuery(ByVal p_cSql As String, ByVal p_cEncrypt As String) As DataTable
        Return ReportTable(p_cSql)
    End Function
    Private Function clsgetdata(ByVal p_cSql As String, ByVal p_cKind As String) As DataTable
        Return ReportTable(p_cSql)
    End Function
    ''' <summary>The last result grid the screen built (crateTabPage keeps the newest page's view).</summary>
    Private ReadOnly Property GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
        Get
            Return gridView12
        End Get
    End Property
#End Region

#Region "The toolbar's jobs (by image index: show, clear, message, close, feedback)"
    ''' <summary>Show loads the checked subtypes' comparisons into their tabs.</summary>
    Private Sub ShowReport()
        LOAD_DATA()
    End Sub
    Private Sub ClearReport()
        clearcheck()
        tabMismatchdata.TabPages.Clear()
    End Sub
    Private Sub SendMessage()
        btnExporttoOffline_Click()
    End Sub
    Private Sub FeedbackReport()
        CopyMismatchFiles()
    End Sub
    ''' <summary>Close asks before it closes (the toolbar's close routine).</summary>
    Private Sub UnloadForm()
        Toolbar_RptClose_Click(Me, EventArgs.Empty)
    End Sub
    ''' <summary>The form keeps no working date of its own to put back when it closes.</summary>
    Private Sub corecurrentdate()
    End Sub
    ''' <summary>Loads the subtype list again and ticks every subtype.</summary>
    Private Sub ChkAllLDtpype()
        fillcombo()
        For Each item As DevExpress.XtraEditors.Controls.CheckedListBoxItem In chkcmbLDsubtype.Properties.Items
            item.CheckState = CheckState.Checked
        Next
    End Sub
    Private Sub btnCDSL_CheckData()
        LOAD_DATA()
    End Sub
    Private Sub Print()
        If GridView1 IsNot Nothing Then GridView1.ShowPrintPreview()
    End Sub
    Private Sub SaveInExcel()
        If GridView1 IsNot Nothing Then ExportGridForDetailedReportSummaryReport(GridView1, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    ''' <summary>The standard report export: the grid's rows in the spreadsheet window.</summary>
    Private Sub ExportGridForDetailedReportSummaryReport(ByVal p_oView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal p_oOwner As Form, ByVal p_bCompanyHeader As Boolean, ByVal p_oFileName As Object, ByVal p_oFormName As Object, ByVal p_bExportToPdf As Boolean, ByVal p_bAddHeader As Boolean, ByVal p_bHideExport As Boolean)
        GridExport(p_oView, p_oOwner, p_bCompanyHeader, p_oFileName, p_oFormName, p_bExportToPdf, p_bAddHeader, p_bHideExport)
    End Sub
    ''' <summary>Shows a comparison's rows on a tab of their own (LoadDataTable).</summary>
    Friend Sub ShowTable(ByVal p_oTable As DataTable)
        dlopen = tabMismatchdata.TabPages.Count + 1
        crateTabPage("xtraTabPage" & dlopen, "GridControl" & dlopen, "gridView" & dlopen, p_oTable)
        formatgridview()
    End Sub
    Private Sub SendEmail()
        XtraMessageBox.Show(NotServed, Text)
    End Sub
#End Region

#Region "Grid formats"
    Private Sub formatgridview()
        If GridView1 IsNot Nothing Then SetGridFormat(GridView1)
    End Sub
    Private Sub SetGridFormat(ByVal p_oView As DevExpress.XtraGrid.Views.Grid.GridView)
        p_oView.OptionsView.ShowFooter = True
        p_oView.OptionsView.ColumnAutoWidth = False
    End Sub
    ''' <summary>Sorts by the first of a compared pair of columns (the grids' cell drawing marks where they differ).</summary>
    Private Sub SortAndSetColors(ByVal p_cColumn1 As String, ByVal p_cColumn2 As String)
        gridView12.Columns(p_cColumn1).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub
    Private Sub gridView12_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        grdMisMatchView_CustomDrawCell(sender, e)
    End Sub
    Private Sub gridView12_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
        moDRGridView_PopupMenuShowing(sender, e)
    End Sub
    Private Sub gridView12_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
        GridView1_FocusedColumnChanged(sender, e)
    End Sub
#End Region

#Region "Errors"
    Private Sub HandleError(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub GEXP(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub AddError(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
#End Region

#Region "The other program's servers: report server, file transfer, browse store"
    Private Const NotServed As String = "This is done by another program's server, which is not served here."
    Private Function CallCrystalReport(ByVal p_cReport As String, ByVal p_aConditions As ArrayList, ByVal p_cServer As String, ByVal p_cUser As String, ByVal p_cPassword As String, ByVal p_nType As Integer) As String
        Return "01" & NotServed
    End Function
    Private Function CopyExcelFile(ByVal p_cSource As String, ByVal p_cTarget As String) As Boolean
        Return False
    End Function
    ''' <summary>Encrypting the export for the depository's upload takes that program's key: not served, so nothing is sent.</summary>
    Private Function Encrptfile(ByVal p_cFolder As String, ByVal p_cFile As String) As Boolean
        Return False
    End Function
    Private Class Common
        Public Shared Function ArrIo(ByVal p_cJob As String, ByVal p_aCommands As ArrayList, ByVal p_cHost As String, ByVal p_cUser As String, ByVal p_cPassword As String, ByVal p_nType As Long) As String
            Return "01" & NotServed
        End Function
    End Class
    Private Function LoadSrvDatatable(ByVal p_cSql As String, ByVal p_cModule As String, ByVal p_cConnection As String, ByVal p_cLicense As String, ByRef p_cStatus As String, ByVal p_cServerType As String) As DataTable
        p_cStatus = "E|" & NotServed
        Return New DataTable
    End Function
    Private Function InsertSrvRecord(ByVal p_cTable As String, ByVal p_aColumns As ArrayList, ByVal p_cModule As String, ByVal p_cConnection As String, ByVal p_cLicense As String, ByVal p_nType As Integer) As String
        Return "E|" & NotServed
    End Function
    Private Function LoadSrvtoServerLocal(ByVal p_nReport As Integer, ByVal p_cFile As String, ByVal p_cLayout As String, ByVal p_bDefault As Boolean) As Boolean
        Return False
    End Function
#End Region
End Class

Public Module DatamismatchReportExtensions
    ''' <summary>Shows the table's rows on a tab of the mismatch report.</summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Sub LoadDataTable(ByVal p_oTable As DataTable, ByVal p_oForm As FrmDatamismatchReport, ByVal p_bShow As Boolean, ByVal p_o1 As Object, ByVal p_o2 As Object, ByVal p_b1 As Boolean, ByVal p_b2 As Boolean, ByVal p_b3 As Boolean)
        p_oForm.ShowTable(p_oTable)
    End Sub
End Module

Partial Public Class clsCDSLcomparequery
    ''' <summary>The random tag the KSIN option adds to the query.</summary>
    Private enc As Single
End Class

Partial Public Class clsNSDLcomparequery
    ''' <summary>Keeps the random tag the CKSINON option adds to the query.</summary>
    Private Class QueryTag
        Public RandomGenerator As String = ""
    End Class
    Private ReadOnly omanager As New QueryTag
End Class

''' <summary>The comparison queries of the CDSL option: the CDSL compare class's (same options and arguments).</summary>
Partial Public Class clscomparequery
    Public Function getquery(ByVal p_option As Integer, ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String, Optional ByVal p_modified As Integer = 0, Optional ByVal gcKSINSQL As String = Nothing) As String
        Return New clsCDSLcomparequery().getCDSLquery(p_option, p_EntireDate, p_FromDate, p_ToDate, p_modified, gcKSINSQL)
    End Function
End Class

Namespace Global.CCMService
    ''' <summary>The toolbar texts ("&amp;Caption$image") and settings the mismatch report's load names.</summary>
    Public NotInheritable Class Constants
        Public Const c_supervisor As String = "SUPERVISOR"
        Public Const c_System_Level As String = " ("
        Public Const c_Toolbar_New As String = "&Show$0"
        Public Const c_Toolbar_Pdf As String = "C&lear$1"
        Public Const c_Toolbar_Excel As String = "&Message$2"
        Public Const c_Toolbar_Close As String = "&Close$3"
        Public Const c_Toolbar_Exceptional As String = "&Feedback$4"
        Public Const c_SqlQueryEncryptionKey As String = ""
    End Class
End Namespace

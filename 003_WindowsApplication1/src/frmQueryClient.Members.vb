' Members that frmQueryClient (Client Query) calls and no file declares: each with only
' what its callers use. The screen's pieces were written in other programs; the names of their session, messages,
' error handlers and export helpers hand on to this program's own (login, gCompanyinfo, CatchOperations, GridExport).
Partial Public Class frmQueryClient
    ' The screen's events carry no values: the Escape key raises CloseRequested without arguments and its handler
    ' takes none; nothing raises GridViewChanged.
    Private Delegate Sub CloseRequestedEventHandler()
    Public Delegate Sub GridViewChangedEventHandler()

    ' The style formats' file beside the program (XAppearances lists its schemes; without it the list is empty).
    Private Const appPathStyles As String = "\Styles.xml"

    ' The other program's session: its connection names are this program's login, its company parameters the
    ' company row the login read (gCompanyinfo: 1 name, 2-4 address, 5 state, 6 city, 7 pin, 16 company code).
    Private gstrRandomKey As String = ""
    Private ReadOnly Property gstrCONAME As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property gstrBRANCH As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private ReadOnly Property gArrCompanyParams As Collection
        Get
            Return gCompanyinfo
        End Get
    End Property
    Private Const gstrMsgTitle As String = "CCM "
    Private ReadOnly Property gobjDataAccess As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property GstrUserid As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property GstrPassword As String
        Get
            Return gcUserPass
        End Get
    End Property
    Private ReadOnly Property GstrServer As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private Const GstrDataSource As String = "0"
    ''' <summary>The firm look-up's query flags: data source 1 asks for an encrypted query; here it is 0, plain SQL.</summary>
    Private NotInheritable Class Common
        Public Shared GstrDataSource As Integer = 0
        Public Shared GstrRandomNumber As Single
    End Class
    Private ReadOnly Property GstrDefaultDirectory As String
        Get
            Return IO.Path.GetTempPath().TrimEnd("\"c, "/"c)
        End Get
    End Property
    Private ReadOnly Property UserReportPath As String
        Get
            Return GstrDefaultDirectory
        End Get
    End Property
    Private Function CompanyInfo(ByVal pnIndex As Integer) As String
        Return If(gCompanyinfo.Count >= pnIndex, CStr(gCompanyinfo(pnIndex)), "")
    End Function
    Private ReadOnly Property Reg_CompanyName As String
        Get
            Return CompanyInfo(1)
        End Get
    End Property
    Private ReadOnly Property AppCompanyAdd1 As String
        Get
            Return CompanyInfo(2)
        End Get
    End Property
    Private ReadOnly Property AppCompanyAdd2 As String
        Get
            Return CompanyInfo(3)
        End Get
    End Property
    Private ReadOnly Property AppCompanyAdd3 As String
        Get
            Return CompanyInfo(4)
        End Get
    End Property
    Private ReadOnly Property AppCompanyState As String
        Get
            Return CompanyInfo(5)
        End Get
    End Property
    Private ReadOnly Property AppCompanyCity As String
        Get
            Return CompanyInfo(6)
        End Get
    End Property
    Private ReadOnly Property AppCompanyPincode As String
        Get
            Return CompanyInfo(7)
        End Get
    End Property
    ''' <summary>The company logo's address on the report: the program has none, so the picture stays blank.</summary>
    Private NotInheritable Class MyCompanyIdUrl
        Public Const SetCompanyLogo As String = ""
    End Class
    ''' <summary>The company name the Excel export puts on its title row; IP_Add records the user's address, which the
    ''' program's login keeps already.</summary>
    Private NotInheritable Class _ADO
        Public Shared ReadOnly Property CompanyName As String
            Get
                Return If(gCompanyinfo.Count >= 1, CStr(gCompanyinfo(1)), "")
            End Get
        End Property
        Public Shared Sub IP_Add()
        End Sub
    End Class

    ' The Excel title block's lines (Format_GridExcelfile): the program's name, the company, the screen and the date;
    ' the report heading and its filters are the screen's caption and nothing.
    Private ReadOnly Property gsProjectName As String
        Get
            Return Application.ProductName
        End Get
    End Property
    Private ReadOnly Property gsCompanyName As String
        Get
            Return Reg_CompanyName
        End Get
    End Property
    Private ReadOnly Property gsOptionName As String
        Get
            Return Me.Text
        End Get
    End Property
    Private ReadOnly Property gsSystemDate As String
        Get
            Return Now.ToString("dd/MM/yyyy")
        End Get
    End Property
    Private ReadOnly Property gsReportHeading As String
        Get
            Return Me.Text
        End Get
    End Property
    Private gsFilterHeading As String = ""
    Private gsHeadingOne As String = ""
    Private gsTitleOne As String = ""
    Private gsTitleTwo As String = ""
    Private gsTitleThree As String = ""
    Private Sub ImportMsExcelCode()
    End Sub
    Private Sub EndExcelCode()
    End Sub

    ' The result pages the print and export choose among (the Detail Selection's item values), and their headings.
    Private NotInheritable Class DisplayResult
        Public Const DisplayQueryAll As String = "All"
        Public Const DisplayQueryLD As String = "Ledger Details"
        Public Const DisplayQueryCDSL As String = "CDSL Details"
        Public Const DisplayQueryNSDL As String = "NSDL Details"
    End Class
    Private NotInheritable Class DisplayQueryHeader
        Public Const DisplayNameAll As String = "Client Query - All"
        Public Const DisplayNameLD As String = "Client Query - Ledger Details"
        Public Const DisplayNameCDSL As String = "Client Query - CDSL Details"
        Public Const DisplayNameNSDL As String = "Client Query - NSDL Details"
    End Class
    Private Const constModReportDetailsAllAccounts As String = DisplayResult.DisplayQueryAll
    Private Const constModReportDetailsDeletedAccounts As String = "Deleted Accounts"
    Private Const constModReportDetailsCDSL As String = DisplayResult.DisplayQueryCDSL
    Private Const constModReportDetailsNSDL As String = DisplayResult.DisplayQueryNSDL
    Private NotInheritable Class ClientGridColumnsName
        Public Const colIEPFFolio As String = "IEPF_Folio"
    End Class
    Private NotInheritable Class ReportType
        Public Const XlsxType As String = ".xlsx"
    End Class

    ' The screen's message texts.
    Private NotInheritable Class ComMessages
        Public Const OPEN_EXPORT_FOLDER As String = "Do you want to open the exported file?"
        Public Const Folder_Open As String = "Open File"
        Public Const FOLDER_LOCATION_ERROR As String = "The exported file could not be opened."
        Public Const MsgSelectedrowhold As String = "Please select the row(s) to export."
        Public Const fClientFile As String = "ClientQuery_"
        Public Const SaveRpt As String = "Save Report"
        Public Const CopySucess As String = "Record(s) exported successfully."
    End Class
    Private NotInheritable Class Constants
        Public Const MSG_EXPORT As String = "Exporting..."
        Public Const MSG_SUCCESS As String = "CCM "
    End Class
    ''' <summary>The text of another program's message code: that program's message table is not here, so the code.</summary>
    Private Function ReturnMessage(ByVal pcCode As String) As String
        Return pcCode
    End Function
    Private Function Gprocshowmessage(ByVal pcMsg As String, ByVal pcCaption As String, ByVal poButtons As MessageBoxButtons,
                                      ByVal poIcon As MessageBoxIcon, ByVal pFrm As DevExpress.XtraEditors.XtraForm) As DialogResult
        Return ZensatroShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function

    ' Errors: the program's handler (CatchOperations) under each piece's name for it.
    Private NotInheritable Class PublicSub
        Public Shared Sub CatchEx(ByVal ex As Exception, ByVal frm As Form)
            CatchOperations(ex, frm)
        End Sub
        Public Shared Sub SetWaitCursor()
            Cursor.Current = Cursors.WaitCursor
        End Sub
    End Class
    Private Sub ShowErrorDialog(ByVal ex As Exception, ByVal frm As Form)
        CatchOperations(ex, frm)
    End Sub
    Private Sub CheckExceptions(ByVal ex As Exception, ByVal frm As Form)
        CatchOperations(ex, frm)
    End Sub
    Private Sub HandleError(ByVal ex As Exception, ByVal frm As Form)
        CatchOperations(ex, frm)
    End Sub
    Private Sub ExceptionHandle(ByVal ex As Exception, ByVal frm As Form)
        CatchOperations(ex, frm)
    End Sub

    ' Queries: a look-up's rows from its SQL on the signed-in connection; the error's text comes back.
    Private Function populatefields(ByVal poLookUp As DevExpress.XtraEditors.LookUpEdit, ByVal pcSql As String, ByVal pcUser As String,
                                    ByVal pcPassword As String, ByVal pcDataString As String, ByVal poParams As ArrayList, ByVal pcEncrypt As Object) As String
        Dim lcErr As String = ""
        poLookUp.Properties.DataSource = LD_DataTable(pcSql, pcUser, pcPassword, pcDataString, lcErr)
        Return lcErr
    End Function
    Private Function GetInfo(ByVal pcSql As String, ByVal pcUser As String, ByVal pcPassword As String, ByVal pcDataString As String,
                             ByRef pcResult As String, ByVal pcDataSource As String) As DataTable
        Return LD_DataTable(pcSql, pcUser, pcPassword, pcDataString, pcResult)
    End Function
    Private Sub SetGridViewProperties(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        SetGridFeatures(grv)
    End Sub
    ''' <summary>The result pages' pictures: the picture files the query views name are not here, so the tabs keep none.</summary>
    Private Sub intialImageSettings()
    End Sub
    ''' <summary>Stops the auto refresh's pending calls: the screen makes none but the timer's.</summary>
    Private Sub DisabledelegateCall()
    End Sub

    ' Exports: a grid's rows to a spreadsheet (GridExport) or to an .xlsx file.
    Private Function fnGetExportPath(ByVal pcFile As String) As String
        Return IO.Path.Combine(UserReportPath, pcFile & Now.ToString("ddMMyyHHmmss") & ReportType.XlsxType)
    End Function
    Private Function ExportMyGrid(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal pcPath As String, ByVal pcType As String) As Boolean
        grv.ExportToXlsx(pcPath)
        Return IO.File.Exists(pcPath)
    End Function
    Private NotInheritable Class ExportDialog
        Public Shared Sub ShowDialog(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal owner As Form, ByVal pbShow As Boolean, ByVal po1 As Object,
                                     ByVal po2 As Object, ByVal pb1 As Boolean, ByVal pb2 As Boolean, ByVal pb3 As Boolean)
            GridExport(grv, owner, pbShow, po1, po2, pb1, pb2, pb3)
        End Sub
    End Class
    Private Sub NEWFORMAT(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal owner As Form, ByVal pbShow As Boolean, ByVal po1 As Object,
                          ByVal po2 As Object, ByVal pb1 As Boolean, ByVal pb2 As Boolean, ByVal pb3 As Boolean)
        GridExport(grv, owner, pbShow, po1, po2, pb1, pb2, pb3)
    End Sub
    Private Sub UNNewFormat(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal owner As Form, ByVal pbShow As Boolean, ByVal po1 As Object, ByVal po2 As Object)
        GridExport(grv, owner, pbShow, po1, po2, False, False, False)
    End Sub
    Private Sub ExportAllData(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal pcMsg As String, ByVal pcFile As String)
        GridExport(grv, Me, True, Nothing, Nothing, False, False, False)
    End Sub
End Class

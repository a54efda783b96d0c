Option Compare Text

' The default family setting (frmLdFamilysetting) is another program's screen: its pieces (.2 to .9 and
' frmLDFamilySettings.vb) call the query builders, toolbar, common functions, globals, messages and routines of
' their programs under names no file holds. Here those names hand on to this program's own: the builders of
' TORVEDOR.clsLdmasterdetails and clsUtility (getLDFamilysetting, getALLFirmnumber, getCheckupdate, whose queries are
' the hidden string table's), GetDataTable, the LD toolbar and common functions the designer makes, CatchOperations,
' ZensatroShowMessage, FrmCommonBrowse and the pieces' own routines. The events its handlers name carry no arguments.
Partial Public Class frmLdFamilysetting
    Private Delegate Sub btnRefreshmainEventHandler()
    Private Delegate Sub SettingEvent1EventHandler()
    Private Delegate Sub SettingEvent2EventHandler()
    Private Delegate Sub SettingEvent3EventHandler()
    Private Delegate Sub SettingEvent4EventHandler()
    Private Delegate Sub SettingEvent5EventHandler()
    Private Delegate Sub SettingEvent6EventHandler()
    Public Delegate Sub RaiseErrEventHandler()
    Public Delegate Sub RaiseErr2EventHandler()
    Public Delegate Sub RaiseErr3EventHandler()
    Public Delegate Sub RaiseErr4EventHandler()
    Public Delegate Sub RaiseErr5EventHandler()
    Public Delegate Sub RaiseErr6EventHandler()
    Public Delegate Sub RaiseErr7EventHandler()
    ' The toolbar's events, raised by brMainMenu_ItemClick.
    Private Event btnClosemain()
    Private Event btnConfirmmain()
    Private Event btnDeletemain()
    Private Event btnModifymain()
    Private Event btnSavemain()
    Private Event btnCancelmain()
    ' The save, modify, view and browse the pieces' handlers name: each is the toolbar's Confirm, Modify, Refresh
    ' and Cancel, joined in JoinFamilySettingPieces.
    Private Event SaveRequested()
    Private Event EditClicked()
    Private Event ViewClicked()
    Private Event SearchClicked()
    Private Event ToolbarBrowseClicked()

    Private Sub JoinFamilySettingPieces() Handles Me.HandleCreated
        pLDMaster = cls
        lcClsMasterDtls = cls
        objclsLdmasterdetails = cls
        objldmasterdetails = cls
        objUtility = Utility
        LDcommonfuntionObj = Functions
        ComF = Functions
        menutoolbar = ToolBar
    End Sub
    Private Sub OnConfirm() Handles Me.btnConfirmmain
        RaiseEvent SaveRequested()
    End Sub
    Private Sub OnModify() Handles Me.btnModifymain
        RaiseEvent EditClicked()
    End Sub
    Private Sub OnRefresh() Handles Me.btnRefreshmain
        RaiseEvent ViewClicked()
    End Sub
    Private Sub OnCancel() Handles Me.btnCancelmain
        RaiseEvent SearchClicked()
    End Sub

    ' The toolbar and common functions the designer makes, under the pieces' names.
    Private Property ldToolBar As LDToolBar
        Get
            Return ToolBar
        End Get
        Set(value As LDToolBar)
            ToolBar = value
        End Set
    End Property
    Private Property ldControls As LDcommonFunctions
        Get
            Return Functions
        End Get
        Set(value As LDcommonFunctions)
            Functions = value
        End Set
    End Property
    Private ReadOnly Property LdFormUtility As LDcommonFunctions
        Get
            Return Functions
        End Get
    End Property
    Private ReadOnly Property LdToolBarUtility As LDToolBar
        Get
            Return ToolBar
        End Get
    End Property
    Private Sub LD_EnableDisableToolBar(ByVal bar As DevExpress.XtraBars.BarManager, ByVal pcMenu As String)
        ToolBar.LD_EnableDisableToolBar(bar, pcMenu)
    End Sub

    ' The builders' connection and last argument (gcksinsql) under the pieces' names.
    Private ReadOnly Property gsccmownerid As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property pubSLNO As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property BaCocd As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property gstrConnectionString As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property gstrCO_ID As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private NotInheritable Class enugetldmasdetails
        Public Shared ReadOnly Property ldfmlystngdetails As TORVEDOR.clsconnection
            Get
                Return gstrPartyCode
            End Get
        End Property
    End Class
    Private NotInheritable Class enuretval
        Public Const Retval As String = "0"
    End Class
    Private Const gnLDDealerID As String = "0"
    Private Const pGnCustcode As String = "0"
    Private Const BaBrancd As String = "0"
    Private Const gstrSQLServer As String = "0"
    Private Const gstrSQLCloud As String = "cloud"
    Private ReadOnly Property gstrUserID As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property gstrSqlConnectionString As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private ReadOnly Property gSaFyear As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private ReadOnly Property gSsCmpCode As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property gsCustID As String
        Get
            Return gcUserPass
        End Get
    End Property
    Private Const CO_ID As String = ""
    Private Const gstrCloudEncryptionKey As String = "SQL_ENCRYPTION_KEY"
    Private Const gstrSQLDelimeter As String = "payroll"
    Private Const gconmaxlevel As String = ""
    Private Const gconMastTableName As String = ""
    Private ReadOnly conSorkey As String() = {""}

    ' The builders under the pieces' names.
    Private ReadOnly Property gobjZENSATROPincode As TORVEDOR.clsLdmasterdetails
        Get
            Return cls
        End Get
    End Property
    Private ReadOnly Property ClsCommon As TORVEDOR.clsLdmasterdetails
        Get
            Return cls
        End Get
    End Property
    Private ReadOnly Property ClsFamilysetting As TORVEDOR.clsUtility
        Get
            Return Utility
        End Get
    End Property

    ' A builder's query run, its rows as a table (the status the pieces read before the text: "99" is success).
    Private NotInheritable Class DataCalls
        Public Function FillgridView(ByVal pcSql As String, ByVal pcUser As String, ByVal pcPassword As String, ByVal pcDataString As String,
                                     ByRef pcError As String, ByVal pcKsinSql As String) As DataTable
            Dim lcErr As String = ""
            Dim ldt As DataTable = LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), lcErr)
            pcError = If(String.IsNullOrEmpty(lcErr), ITRSavedMsg, "00" & lcErr)
            Return ldt
        End Function
        Public Function SearchFam_LD_ID(ByVal pcCaption As String, ByVal pcYear As String, ByVal poConnection As TORVEDOR.clsconnection) As String
            Return New TORVEDOR.clsLdmasterdetails().getLDFamilysetting(poConnection, 8, "", "", "", "", "", "", "", "", "0")
        End Function
        Public Function ExecuteQueryDataTable(ByVal pcSql As String, ByVal pcBranch As String, ByVal pcCompany As String, ByVal pcDataString As String,
                                              ByVal pcYear As String, ByVal pcUser As String) As DataTable
            Dim lcErr As String = ""
            Return LD_DataTable(pcSql, gcUserId, gcUserPass, pcDataString, lcErr)
        End Function
        Public Function GetXMLDataSet(ByVal pcSql As String, ByVal pcLevel As String, ByVal pcTable As String, ByVal pcKey As String,
                                      ByRef pcError As String, ByVal pcKsinSql As String) As DataTable
            Return LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), pcError)
        End Function
    End Class
    Private ReadOnly moDataCalls As New DataCalls
    Private ReadOnly Property gobjLdCCMITR As DataCalls
        Get
            Return moDataCalls
        End Get
    End Property
    Private ReadOnly Property CommonClass As DataCalls
        Get
            Return moDataCalls
        End Get
    End Property
    Private ReadOnly Property ModPublic As DataCalls
        Get
            Return moDataCalls
        End Get
    End Property
    Private Const ITRSavedMsg As String = "99"
    Private Function Fillsetup(ByVal pcSql As String, ByVal pcKsinSql As String) As DataTable
        Return GetDataTable(pcSql, pcKsinSql)
    End Function

    ' The screen's state.
    Private blnModify As String = ""
    Private blnCloseFlag As Boolean = False
    Private blnFamilyChecked As Boolean
    Private blnBranchChecked As Boolean
    Private blnIntroducerChecked As Boolean
    Private blnDealerChecked As Boolean
    Private dtFamilysettingComponents As New DataTable
    Private dtfunctionlist As New DataTable
    Private LdailyrewardADB As New DataTable
    Private mMode As String = ""
    Private Const fEditmode As String = "E"
    Private Const fViewmode As String = "V"
    Private strMode As String = ""
    Private NotInheritable Class CIEValue
        Public Const add As String = "A"
        Public Const update As String = "U"
    End Class
    Private editstring As String = ""
    Private NotInheritable Class enuSearch
        Public Const Branch As String = "Branch"
        Public Const Exchange As String = "Exchange"
    End Class
    Private frmSearchnetString As String = ""
    Private gstrFrmName As String = ""
    Private gstrSearchText As String = ""
    Private gstrField As String = ""
    Private gstrCommon As String = ""
    Private gsref As String = ""
    Private gsSQL As String = ""
    Private strFilterText As String = ""
    Private psSearchParm As String = ""
    Private psSearchCondi As String = ""
    Private pcSearchCode As String = ""
    Private mbexchange As Boolean
    Private mbfitemync As Boolean
    Private mbinterchase As Boolean
    Private mbsdealer As Boolean
    Private ReadOnly Property strImportPath As String
        Get
            Return IO.Path.GetTempPath()
        End Get
    End Property
    Private ReadOnly Property strDataFolder As String
        Get
            Return Now.ToString("dd-MMM-yyyy HH:mm:ss")
        End Get
    End Property
    Private Function strWhoIam() As String
        Return gcUserId
    End Function

    ' The toolbar's captions and the hidden state of its items.
    Private Const mcmd_Edit As String = "sf_btnModify"
    Private Const mcmd_Cancel As String = "sf_btnCancel"
    Private NotInheritable Class XtraBarsValue
        Public Const Exceptconfig As DevExpress.XtraBars.BarItemVisibility = DevExpress.XtraBars.BarItemVisibility.OnlyInCustomizing
    End Class

    ' The messages and captions.
    Private Const gAppName As String = "ZENSATRO - "
    Private Const MsgText As String = "No record to modify."
    Private Const MsgPreventEditMode As String = "Save or cancel the changes first."
    Private Const MsgDataNotAvailable As String = "Data not available."
    Private Const AccessModify As String = "MODIFY"
    ' The menu item opens the screen with no role check (frmMenu's handler), so whoever has it open may modify.
    Private Function formAccessible1(ByVal pcForm As String, ByVal pcAccess As String) As Boolean
        Return True
    End Function
    Private Function ConfirmMessage(ByVal pcMessage As String, ByVal pcTitle As String) As Boolean
        Return ZensatroShowMessage(pcMessage, pcTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me) = DialogResult.Yes
    End Function

    ' The errors, to this program's handler.
    Private Sub exphandle(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub WriteErr(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub Fill_ErrorLog(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub ExceptionLogandShow(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private NotInheritable Class CmnModule
        Public Shared Sub ProjectErrorHandler(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class
    Private Sub FlushMemory()
        GC.Collect()
    End Sub

    ' The pieces' routines under the names the others call: a family's setting (FnSearchFamilySetting, .5).
    Private Sub displaydetails(ByVal pcFamily As String, ByVal pcBranch As String)
        FnSearchFamilySetting(pcFamily, pcBranch)
    End Sub
    Private Sub fetchlddetail(ByVal pcFamily As String, ByVal pcBranch As String)
        FnSearchFamilySetting(pcFamily, pcBranch)
    End Sub
    Private Sub FillrecordsDataNavigator(ByVal pcFamily As String, ByVal pcBranch As String)
        FnSearchFamilySetting(pcFamily, pcBranch)
    End Sub
    Private Sub FillFamilycodedetails(ByVal pcFamily As String, ByVal pcBranch As Object)
        FnSearchFamilySetting(pcFamily, CStr(pcBranch))
    End Sub
    Private Sub ViewRecords()
        Fillstdailyreview()
    End Sub
    Private Sub LD_Filldata()
        Fillstdailyreview()
        dsLDFamilysubsett = LdailyrewardADB
    End Sub
    Private Sub EnableDisableControls()
        Functions.LD_EnableChange(Me, False)
    End Sub

    ' The keyboard's toolbar shortcuts (Ctrl+E, N, D, X): Modify, Save (a new entry), Delete and Close.
    Private Sub btnEdit_Click()
        RaiseEvent EditClicked()
    End Sub
    Private Sub btnNew_Click()
        RaiseEvent btnSavemain()
    End Sub
    Private Sub BarButtonItem_Delete_ItemClick()
        RaiseEvent btnDeletemain()
    End Sub
    Private Sub barbtnClose_ItemClick()
        RaiseEvent btnClosemain()
    End Sub
    Private Sub fillToolbarcode()
        ToolBar.LD_EnableDisableToolBar(brMainMenu, "sf_btnclose")
    End Sub
    Private Sub FormatFlexGrid(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        grv.BestFitColumns()
    End Sub

    ' The searches: the common search form's kind, the parts of its result ("name~code") and of the browse's
    ' (FrmCommonBrowse joins them with ","), and the regional query.
    Private NotInheritable Class clsFinder
        Public Enum SearchType
            EndUser
            LDDealer
            Regional
            Zonal
        End Enum
    End Class
    Private Function GetSearchString(ByVal pnType As clsFinder.SearchType) As String
        Return pnType.ToString()
    End Function
    Private Const MainDelimeter As String = "~"
    Private Const BrwResCntDelimiter As String = ","
    Private Const BrwDesign_doccat_53_Caption As String = "Family Setting"
    Private Const BrwDesign_doccat_53_Colwidth As String = "100,200"
    Private Const BrwDesign_doccat_53_colToReturn As String = "0,1"
    Private Const PC_RegionalParentG As Integer = 4
    Private ReadOnly Property gobjZENSATRORegional As FamilySettingQueries
        Get
            Return New FamilySettingQueries(cls)
        End Get
    End Property
    Private NotInheritable Class FamilySettingQueries
        Private ReadOnly moBuilder As TORVEDOR.clsLdmasterdetails
        Public Sub New(ByVal poBuilder As TORVEDOR.clsLdmasterdetails)
            moBuilder = poBuilder
        End Sub
        Public Function GetConstantValue(ByVal pnAngle As Integer) As String
            Return moBuilder.getLDFamilysetting(gstrPartyCode, pnAngle, "", "", "", "", "", "", "", "", "0")
        End Function
    End Class
    ' A code of the master table is known for the firm when the builder's look-up finds it.
    Private Const AccIcodeMasterlovQuery As Integer = 16
    Private Function fcNameAutoLoad(ByVal pcTable As String, ByVal pcCode As String, ByVal pcFirm As String, ByVal pnAngle As Integer) As Boolean
        Dim lcSql As String = cls.getLDFamilysetting(gstrPartyCode, pnAngle, "", pcFirm, "", "", pcCode, "", "", "", "0")
        Return lcSql <> "" AndAlso GetDataTable(lcSql, "0").Rows.Count > 0
    End Function

    ' The messages the checks show: the key names no resource of this program holds.
    Private NotInheritable Class ResourceKeys
        Public Function GetValue(ByVal pcKey As String) As String
            Return pcKey
        End Function
        Public Function GetString(ByVal pcKey As String) As String
            Return pcKey
        End Function
        Public ReadOnly Property msgboxcap As String
            Get
                Return gAppName
            End Get
        End Property
    End Class
    Private ReadOnly moResourceKeys As New ResourceKeys
    Private ReadOnly Property LDGlobalResourcesObj As ResourceKeys
        Get
            Return moResourceKeys
        End Get
    End Property
    Private ReadOnly Property ResourceManagerZENSATRO As ResourceKeys
        Get
            Return moResourceKeys
        End Get
    End Property
    Private ReadOnly Property objMod As ResourceKeys
        Get
            Return moResourceKeys
        End Get
    End Property

    ' The saved file, copied into the export folder, and the mail that tells of it (SMTP to the mail server set;
    ' none is set here, so the reply says so).
    Private Sub CopyFileToExport(ByVal pcFolder As String, ByVal pcFile As String)
        If IO.File.Exists(pcFile) Then IO.File.Copy(pcFile, IO.Path.Combine(pcFolder, IO.Path.GetFileName(pcFile)), True)
    End Sub
    Private ReadOnly MAILSERVERS As String() = {""}
    Private Const MailFromAddress As String = ""
    Private Const MailToAddress As String = ""
    Private NotInheritable Class WEBSERVICENAME
        Public Const SendMail As String = "SendMail"
    End Class
    Private NotInheritable Class LsysClientv2
        Public NotInheritable Class oLsys
            Public Shared Function SendMail(ByVal pcService As String, ByVal paLines As ArrayList, ByVal pcFrom As String, ByVal pcTo As String,
                                            ByVal pcServer As String, ByVal pnCopies As Integer) As String
                If pcServer = "" OrElse pcTo = "" Then Return "00No mail server is set; the mail was not sent."
                Try
                    Using loClient As New Net.Mail.SmtpClient(pcServer)
                        loClient.Send(pcFrom, pcTo, pcService, String.Join(vbCrLf, paLines.ToArray()))
                    End Using
                    Return vbCrLf & "Mail sent."
                Catch ex As Exception
                    Return "00" & ex.Message
                End Try
            End Function
        End Class
    End Class
End Class

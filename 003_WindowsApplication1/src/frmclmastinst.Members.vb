Imports DevExpress.XtraEditors.Repository

' Members that the institutional client master frmclmastinst calls and no file
' declares: each in its smallest working form, with only what its callers use.
Partial Public Class frmclmastinst
    ' The screen's events carry no values: their handlers take no arguments.
    Private Delegate Sub etnewclcodeEventHandler()
    Private Delegate Sub etBrowClientcodeChangeEventHandler()
    Private Delegate Sub etFetchClientcodeEventHandler()
    Private Delegate Sub etBrowsecallEventHandler()
    Private Delegate Sub etcheckinputEventHandler()
    Private Delegate Sub etscExistingclientcodeEventHandler()
    Private Delegate Sub etkycrecordsEventHandler()
    Private Event SaveClientMaster()
    Private Event SelectClientMaster()
    Private Event AddNewClientMaster()
    Private Event SearchClientMaster()
    Private Event ExportTextFileClicked()

    ' The screen's reader of the hidden string table: it hands the offset on (HiddenStrings.vb), decoding nothing.
    Private Shared Function sptype2(ByVal n As Integer) As String
        Return StringTable.GetString(n)
    End Function

    ' The designer pieces declare the controls but no piece holds their InitializeComponent: it makes every control
    ' the pieces declare, puts the toolbar's bar on the form and lays the others out (ClientMasterLayout.LayDesignerParts), and
    ' gives the helpers and repository editors the code reads under its other names the ones the form makes.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SuspendLayout()
        ClientMasterLayout.LayDesignerParts(Me, "Bar5")
        Me.ClientSize = New Size(1000, 600)
        Me.Name = "frmclmastinst"
        Me.Text = "Institutional Client Master"
        Me.ResumeLayout(False)
        ObjLd = ld
        p_objCommon = ld
        mfunctions = ld
        ToolBar = ldToolbar
        p_objToolBars = ldToolbar
        objclGetEntries = objutil
        objRefClient = objmasteroth
        obj = objMasterlookup
        cimageCombo = New RepositoryItemImageComboBox()
        cimageType = New RepositoryItemImageComboBox()
        cCboClientType = New RepositoryItemImageComboBox()
        cCboClientTypeView = New RepositoryItemImageComboBox()
        cObjLoadFromExcel = repositoryItemcheckedit
        c_cJbBarrcodestatus = New RepositoryItemGridLookUpEdit()
        c_cJbIrdastatus = New RepositoryItemGridLookUpEdit()
        c_cJbReBarrcodestatus = New RepositoryItemGridLookUpEdit()
        c_cReclientStatus = New RepositoryItemComboBox()
    End Sub

    ' The toolbar's items (LD_ToolBar reads "&Caption$image") and the texts of its combo boxes, which no file holds;
    ' the caption that stays off when it opens (toolno5: the export of a saved client) and the one a verifying user
    ' keeps (toolno6).
    Private NotInheritable Class ContextSensitiveHelpText_Scope
        Public Const frmCLMast_ToolbarItems As String = "&New$0"
        Public Const frmCLMast_ToolbarItems_text1 As String = "&Save$2"
        Public Const frmCLMast_ToolbarItems_text2 As String = "&Edit$1"
        Public Const frmCLMast_ToolbarItems_text3 As String = "&Browse$5"
        Public Const frmCLMast_ToolbarItems_text4 As String = "&Find$6"
        Public Const frmCLMast_ToolbarItems_text5 As String = "E&xport$3"
        Public Const frmCLMast_ToolbarItems_text6 As String = "&Close$4"
        Public Const frmCLMast_brMainMenu_toolno5 As String = "E&xport"
        Public Const frmCLMast_brMainMenu_toolno6 As String = "&Close"
        Public Const frmCLMast_CmbIrdaType_ln1 As String = "", frmCLMast_CmbIrdaType_ln2 As String = "", frmCLMast_CmbIrdaType_ln3 As String = "", frmCLMast_CmbIrdaType_ln4 As String = ""
        Public Const frmCLMast_cCboStClock_ln5 As String = "", frmCLMast_cCboStClock_ln6 As String = ""
        Public Const frmCLMast_csingantedcardedtejas_text As String = "", frmCLMast_csingantedcardedtejas_text1 As String = "", frmCLMast_csingantedcardedtejas_text3 As String = "", frmCLMast_csingantedcardedtejas_text4 As String = ""
        Public Const exists_rows As String = "", REGISTRATIONSOLICIT As String = "", s212 As String = "", EXISTING As String = ""
    End Class

    ' The toolbar's buttons (named by caption) raise the screen's events that its handlers answer.
    Private Sub brMainMenu_ToolbarClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Select Case e.Item.Name
            Case "New" : RaiseEvent AddNewClientMaster()
            Case "Save" : RaiseEvent SaveClientMaster()
            Case "Edit" : RaiseEvent SelectClientMaster()
            Case "Browse" : RaiseEvent etBrowsecall()
            Case "Find" : RaiseEvent SearchClientMaster()
            Case "Export" : RaiseEvent ExportTextFileClicked()
            Case "Close" : Me.Close()
        End Select
    End Sub

    ' The session the SQL builders (TORVEDOR) take first, under the names the pieces pass it.
    Private ReadOnly Property gstrdownclient As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gstrDBConnectionString As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property mLoginId As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gblUserID As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gProjectCode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gUsername As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property USERID As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gpServiceTitle As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gnBrnCode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gstruid As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property cashchekid As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property _nccServicecode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gsPropCode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gcDataSchema As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property cmempcode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property

    ' The messages and captions the Save, Edit and New show, the registry key of the L&D folder and the action
    ' states the Save sends, which no file holds.
    Private NotInheritable Class CCMMsgConstants
        Public Const CCMMsgQuestionCaption As String = "", CCMMsgCaption As String = ""
        Public Const CCMMsgAlert As String = "Please enter the client code."
        Public Const CCMNOGROUPFOUND As String = "No group is found for the client."
        Public Const CCMMsgLeftUpClientStatus As String = "The client's status does not allow saving."
        Public Const CCMMsgLeftUpClientStatusEdit As String = "The client's status does not allow editing."
        Public Const CCMMsgNSDLClientAddingSPlAlerts As String = "The client is under a caution status."
        Public Const CCMMsgExistingCollClient As String = "The client is an existing collateral client."
        Public Const SaveChanges As String = "Save the changes?"
        Public Const CCMMsgAddNew As String = "Close this entry for a new one?"
    End Class
    Private NotInheritable Class CCMRegConstants
        Public Const CCMRegLD As String = "LD"
    End Class
    Private NotInheritable Class CCMActionStatus
        Public Const CCMNOAction As String = "N", CCMEdit As String = "E"
    End Class

    ' The program's folder for the registry key the Save and Edit ask for first: the one it runs from.
    Private Function GetCcmPath(ByVal lcKey As String, ByRef lcFolder As String) As Boolean
        lcFolder = Application.StartupPath
        Return True
    End Function

    ' The Save's, Edit's and Find's error report: the program's own.
    Private Sub CCMMsgBoxShow(ByVal ex As Exception, ByVal frm As Object)
        ReportMembers.ErrorHandler(ex, frm)
    End Sub

    ' The client master's SQL builder the Browse and fetch call, and the object the Save hands its procedure call
    ' (clsDBAccess.StoredProcedure): the program's clsMasterother.
    Private ReadOnly Property objClientMast As TORVEDOR.clsMasterother
        Get
            Return objmasteroth
        End Get
    End Property
    ' The branch setups the Browse tells apart: all branches in one database, or one.
    Private NotInheritable Class ComBranchType
        Public Const ALL As String = "ALL"
    End Class
    ' The database setups the Find tells apart: the shared default one, or the program's own.
    Private NotInheritable Class SD_GROUP_DB_Constants
        Public Const Default_SharedDB As String = "SHARED"
    End Class
    ' The Load's, Browse's and fetch's error report: the program's own.
    Private Sub gfncErrorDetail(ByVal ex As Exception, ByVal frm As Object)
        ReportMembers.ErrorHandler(ex, frm)
    End Sub

    ' The export to text files (Export): the folder setting it names, the folder it writes to (under the program's
    ' own), the field separator of its lines, the check that a file it wrote is there, and its error report.
    Private NotInheritable Class globalconstants
        Public Const Txt_Export_Client_Path As String = "InstClientExport"
    End Class
    Private _InstDatafilespath As String = ""
    Private Const Mychar As String = "|"
    Private Function WorkOn_PathSettings(ByVal lcPath As String) As Boolean
        _InstDatafilespath = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, lcPath) & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(_InstDatafilespath)
        Return True
    End Function
    Private Function FileExists(ByVal lcFolder As String, ByVal lcFile As String) As Boolean
        Return IO.File.Exists(lcFolder & lcFile)
    End Function
    ' The brokerage grids' check before their files are written: the grid's rows are there to write.
    Private Function checkgridcontrolvalues(ByVal loGrid As DevExpress.XtraGrid.Views.Grid.GridView) As Boolean
        Return loGrid IsNot Nothing
    End Function
    Private Sub ShowErrorDialog(ByVal ex As Exception, ByVal frm As Object)
        ReportMembers.ErrorHandler(ex, frm)
    End Sub
    ' The export's queries under another program's service names: the program's clsMasterother builds them and
    ' LD_DataTable runs them; the processing of the written files into the database (ProcessData) is that program's
    ' engine, which answers with no status.
    Private ReadOnly Property _clientBaseServices As TORVEDOR.clsMasterother
        Get
            Return objmasteroth
        End Get
    End Property
    Private NotInheritable Class _CcmdataFunctions
        Public Shared Function GetData(ByVal lcSql As String, ByVal lcParams As Object, ByVal lcIp As Object, ByVal lcUser As Object, ByRef lcErr As String, ByVal lcBranch As Object) As DataTable
            If String.IsNullOrEmpty(lcSql) Then Return Nothing
            Return LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErr)
        End Function
        Public Shared Function ProcessData(ByVal lcRequest As String, ByVal loParams As ArrayList, ByVal lcParamXml As Object, ByVal lcIp As Object, ByVal lcUser As Object, ByVal lnMode As Integer) As String
            Return ""
        End Function
    End Class

    ' The user who is logged in, under the name the Load's status query passes.
    Private ReadOnly Property gsUserId As String
        Get
            Return gcUserId
        End Get
    End Property

    ' The program's toolbar enabling and error report, under the names the Load calls.
    Private Sub LD_EnableAllToolBarItems(ByVal lbEnable As Boolean)
        For Each item As DevExpress.XtraBars.BarItem In brMainMenu.Items
            item.Enabled = lbEnable
        Next
    End Sub
    Private Sub LD_ErrorHandler(ByVal ex As Exception, ByVal frm As Object)
        ReportMembers.ErrorHandler(ex, frm)
    End Sub

    ' The lookups' loader of another program's helpers: the query's rows through the program's LD_DataTable, its
    ' "{0}" schema prefix filled with none; an empty query (the builders' hidden SQL) gives an empty list.
    Private NotInheritable Class GenFun
        Public Shared Function LoadData(ByVal lcSql As String, ByVal lcConnection As Object, ByVal lcProvider As Object, ByVal lcTable As Object, ByRef lcErr As String, ByVal lcBranch As Object) As DataTable
            If String.IsNullOrEmpty(lcSql) Then Return New DataTable
            Return If(LD_DataTable(String.Format(lcSql, ""), gcUserId, gcUserPass, gcDataString(0), lcErr), New DataTable)
        End Function
    End Class

    ' The Load's status query, run through the program's LD_DataTable; an empty query (hidden SQL) gives no rows.
    Private NotInheritable Class clsServiceProxy
        Public Shared Function getSelect(ByVal lcSql As String, ByVal lcUser As Object, ByVal lcConName As Object, ByVal lcConString As Object, ByRef lcErr As String, ByVal lcComp As Object) As DataTable
            If String.IsNullOrEmpty(lcSql) Then Return Nothing
            Return LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErr)
        End Function
    End Class

    ' The other programs' settings, connection names, field-name constants and helpers the pieces name and no file
    ' declares, on the paths that stop on hidden SQL or another program's engine (the export, the fetch, the address,
    ' PIN, branch and dummy client checks, the grids' brokerage rules): each setting holds nothing until the code
    ' sets it, each helper gives nothing back.
    Private _branchcode As Object
    Private _ccmModuleSelection As Object
    Private _clientLevel As Object
    Private _gClientcode As Object
    Private _GProd_name1 As Object
    Private _paramxmlstr As Object
    Private _userIp As Object
    Private ACDBTAG As Object
    Private Branch_Not_Present As Object
    Private BRANCHCODEPAR As Object
    Private CAUTIONTYPE As Object
    Private Ccm_Alert As Object
    Private CCMBASEDATABASE As Object
    Private CCMMSGCAPTION As Object
    Private CERRORTAG As Object
    Private cfirmusesGST As Object
    Private CLIENTAUTOIDPAR As Object
    Private CLIENTCODEPAR As Object
    Private CLIENTSTATUS As Object
    Private CLIENTTYPEPAR As Object
    Private clmsg_title As Object
    Private COMPCODEPAR As Object
    Private copied As Object
    Private CTYPEDP As Object
    Private CTYPEMAIN As Object
    Private DBConnection As Object
    Private FIRMNAMEPAR As Object
    Private First_address_equals_sec As Object
    Private frmclmastinst_isopened As Object
    Private frmOptions As Object
    Private gbDisplayJobBrok As Object
    Private gbJobBrokSelected As Object
    Private gblBranchID As Object
    Private gblconfigfilpath As Object
    Private gblConnStr As Object
    Private gblDbProvider As Object
    Private gblEncKeyPath As Object
    Private gblnEncsqlwthpin As Object
    Private gblntcpclientserver As Object
    Private gblSqlEncMode As Object
    Private gblstate As Object
    Private gblstateCaption As Object
    Private gcAdd As Object
    Private gcAuthorizedCheckerCodes As Object
    Private gcAuthorizedPassword As Object
    Private gcCOMBRANCH As Object
    Private gcCOMMON_CLIENTCODE As Object
    Private gcFIRM_CODE As Object
    Private gClientLongNameField As Object
    Private gClientShortNameField As Object
    Private gcNEW As Object
    Private gcPrgShortName As Object
    Private gcRefDBno As Object
    Private gcREFRESH As Object
    Private gCRYSTAL_ENCRYPT_DECRYPT_FLAG As Object
    Private gDatabaseMode As Object
    Private gDatabaseName As Object
    Private gDbNo As Object
    Private gnMnuClMasterChildId As Object
    Private gpDatabaseIndex As Object
    Private gpRandomKey As Object
    Private gpServerTypeIndex As Object
    Private gpServiceCentric As Object
    Private gpServiceProvider As Object
    Private gRandomSqlKey As Object
    Private gRandomToken As Object
    Private GroupCodeString As Object
    Private gsCompany As Object
    Private gsCompCode As Object
    Private gsConName As Object
    Private gsJobBrokFirmName As Object
    Private gstralert_ledgername As Object
    Private gstrdbname As Object
    Private gstrdbserver As Object
    Private gstrLoginBranch As Object
    Private gstrnewconnectiontype As Object
    Private gstrSqlNonce As Object
    Private Invalid_Input As Object
    Private Invalid_Input_LengthG7 As Object
    Private ISLDUPCLIENTPAR As Object
    Private kcustomclientcode As Object
    Private ksstrpager As Object
    Private kStrbrokeragemaster As Object
    Private kStrCorrecity As Object
    Private kStrCorrecountry As Object
    Private kStrCorreemail As Object
    Private kStrCorreline1 As Object
    Private kStrCorreline2 As Object
    Private kStrCorreline3 As Object
    Private kStrCorrepin As Object
    Private kStrCorrestate As Object
    Private kStrcorrisdno As Object
    Private kStrcorrstdno As Object
    Private kStrcorrtelephone1 As Object
    Private kStrecode As Object
    Private kStrEncsqlwthpinOn As Object
    Private kStrexchangecode As Object
    Private kStrexchangemaster As Object
    Private kStrexchangename As Object
    Private kStrextrabrokeragescheme As Object
    Private kStrfaxnumber As Object
    Private kStrFirmnumber As Object
    Private kStrFirstname As Object
    Private kStrgrexchsettings As Object
    Private kStrgrextrabrokerage As Object
    Private kStrgrjobbingbrokerage As Object
    Private kStrgrproductinformation As Object
    Private kStrgrsegmentinformation As Object
    Private kStrgrturnoverbrokerage As Object
    Private kStrgst As Object
    Private kStrLastname As Object
    Private kStrMiddlename As Object
    Private kStrMobileno As Object
    Private kStrNew As Object
    Private kStrNonceSeparator As Object
    Private kstrnse As Object
    Private kStrpan As Object
    Private kStrPermcity As Object
    Private kStrPermcount As Object
    Private kStrPermline1 As Object
    Private kStrPermline2 As Object
    Private kStrPermline3 As Object
    Private kStrPermpin As Object
    Private kStrPermstate As Object
    Private kStrPrefix As Object
    Private kStrsegment As Object
    Private kStrservicestate As Object
    Private kStrtelephone1 As Object
    Private kStrtelephone2 As Object
    Private kStrtelephone3 As Object
    Private kStrturnoverbrokerage As Object
    Private lcRndStr As Object
    Private lddtsstr12 As Object
    Private LMESSAGETYPE As Object
    Private LVMENUIDPAR As Object
    Private mbTabAccessALLOW As Object
    Private mbTabpagechildAccess As Object
    Private mbtbpMainInfoAccess As Object
    Private mcErrForm As Object
    Private mcGlbformcode As Object
    Private mConnectStr As Object
    Private mcSearchAmbulatory As Object
    Private mcSearchAmbulatorycondition As Object
    Private mEditMode As Object
    Private mQryString As Object
    Private mreqcode As Object
    Private myLvClientDefinition As Object
    Private nbaccountid As Object
    Private nCopyclientaccid As Object
    Private oBracodePrnt As Object
    Private openIndividual As Object
    Private pbFlagCopyclient As Object
    Private pcQueryType As Object
    Private pcRefField As Object
    Private pcRefField1 As Object
    Private pcSearchCityTxt As Object
    Private pcSearchCriteria As Object
    Private pcSearchkeyValue1 As Object
    Private pcSearchSQL As Object
    Private pcSearchTxt As Object
    Private pcSearchTyp As Object
    Private pcSearchUnique As Object
    Private psAUserId As Object
    Private psDBUser As Object
    Private psPasswd As Object
    Private RBRANCHIDPAR As Object
    Private reasoncode As Object
    Private SAVETAG As Object
    Private scm As Object
    Private sCOMP_CODE As Object
    Private scomp_loc As Object
    Private slocal As Object
    Private SqlConnectionString As Object
    Private SqlOrOra As Object
    Private sqlSprConnectionStr As Object
    Private sqlSprProvider As Object
    Private strcrunit As Object
    Private TERMINALIDPAR As Object
    Private USERIDPAR As Object
    Private VBSEP As Object
    Private Function _userId(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function ApplyGridLayout(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function btncancel_Click(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function CCMAND(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function CCMEventLOGUI(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function clientqueryclick(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function crclientdtisls(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function DecryptData(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function docType2(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function dxt03c06LOD(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function EnableDisableControlsClmastinst(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function errlog(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function filldata(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gaLoginInfo(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gArrActivity(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gArrServerName(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gblConfigSections(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gBlnMotherErrHandler(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gblSettings(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gblTables(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gcRestServerList(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function GetExportFileCode(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function GetRecord_ReturnTable(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function GetSchemeDBMachingString(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gf_PostADGRestService(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gfncChildAccess(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gfncComClnoFilter(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gfncEvMastMode(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gfncGetRecord(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gnPRIMARYKEY(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gobjsettings(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gpProc(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gpserversByGuid(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gpShowError(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gSchemeIdFields(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gsConStrings(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gsDatabaseNames(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gSelectedRequestRow(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gsFirmSettings(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gstrdbconnections(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function gValidateBranchcode(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function handle_error(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function HandleError(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function L_NVL(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function LoadnewPkgEntryControls(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function mArrparam(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function mVGlbValues(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function pcdatabseAssests(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function PrintException(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function psConnStrings(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function replacenul(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function ReportError(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function ResetNewEntry(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function retrivefromdatabase(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function SearchInMaster(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function SendMailPopup(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function SetCode(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function SetError(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function Showbankfiranceinfo(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function ShowNseinfo(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function Username(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private Function WriteToLog(ParamArray args As Object()) As Object
        Return Nothing
    End Function
    Private _ccmDematModuleSelectionEnum As Object
    Private BrokerageType As Object
    Private C_CONSTANT As Object
    Private CCLIENTCODE_TAG As Object
    Private CFETCHDATAFRMNDB As Object
    Private clogin As Object
    Private clsDBUtils As Object
    Private clsError As Object
    Private clsGeneral As Object
    Private ClsMode As Object
    Private constQryColumnField As Object
    Private Database As Object
    Private DatabaseMode As Object
    Private enmSqlEncMode As Object
    Private ExtraGrid As Object
    Private FrmCheckpan As Object
    Private gCon As Object
    Private objClientMastQuery As Object
    Private objDBRecord As Object
    Private objToolBar As Object
    Private RepoLookupColumns As Object
    Private RepoLookupDisplay As Object
    Private RepoLookupProducts As Object
    Private Repositorychkbox As Object
    Private Repositorychkboxcol As Object
    Private RepositorychkLdjobbuyer As Object
    Private RepositorychkTurnoverbuyer As Object
    Private RepositoryTextEdit As Object
    Private RepositoryTextEdit2 As Object
    Private SegmentGrid As Object
    Private ServiceCentric As Object
    Private sqlConnectClass As Object
    Private StringImp As Object
    Private StringReturn As Object
    Private TurnoverGrid As Object
    Private Enter_EncryptSql As Object
    Private pcCastConstants As Object
    Private gintdisplayterminalid As Object
End Class

Partial Public Class frmclmastinst
    ' The line counter of the permanent address checks (frmclmastinst.22), which no piece declares.
    Private J As Integer
    ' The connection name its PIN, branch and family checks (frmclmastinst.24) pass and set as text.
    Private gConnectionString As String
    ' The user kinds the dummy client setting (frmclmastinst.25) tells apart, as the program's user kinds are.
    Private Enum UserType
        User
        Admin
        SchemeUser
    End Enum

    ' The menu that opened the screen, whose item its closing enables again.
    Private ReadOnly Property mnu As frmMenu
        Get
            Return frmMenu
        End Get
    End Property

    ' The dummy client's details its Set button fills after saving the setting: the dummy code shown as the client's.
    Private Sub filldummyclientdetails(ByVal lcClientcode As String)
        ctxtClientCode.Text = lcClientcode
    End Sub

    ' The error handler the grid formatting (frmclmastinst.8) names as a class: it hands on to the program's.
    Private NotInheritable Class ErrorHandler
        Public Shared Sub HandleError(ByVal ex As Exception, ByVal frm As Object)
            ReportMembers.ErrorHandler(ex, frm)
        End Sub
    End Class

    ' The data access the Save and Edit call: a query's rows through the program's own LD_DataTable, and the Save's
    ' write, another program's procedure engine (its procedure and parameter names no file declares), which answers
    ' with no status: the Save stops before it, at its client-status query, which is hidden.
    Private NotInheritable Class clsDBAccess
        Public Shared Function GetValues(ByVal lcSql As String, ByVal lcConnection As Object, ByVal lcType As Object, ByVal lcUser As Object, ByRef lcWhere As String, ByVal loConnection As Object) As DataTable
            Dim lcErr As String = ""
            If String.IsNullOrEmpty(lcSql) Then Return Nothing
            Return LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErr)
        End Function
        Public Shared Function StoredProcedure(ByVal lcProcedure As Object, ByVal loParams As ArrayList, ByVal lcConnection As Object, ByVal lcType As Object, ByVal lcUser As Object, ByVal lnMode As Integer) As String
            Return ""
        End Function
    End Class
End Class

Friend Module frmclmastinstExtensions
    ' The firm list query the firm lookup (frmclmastinst.14) asks of the L&D helpers: the L&D master's builder.
    <System.Runtime.CompilerServices.Extension>
    Friend Function getALLFirmnumber(ByVal ld As LDcommonFunctions, ByVal lcUser As Object, ByVal lnSelection As Integer, ByVal lcBranch As Object) As String
        Return New TORVEDOR.clsLdmasterdetails().getALLFirmnumber(LdSession, lnSelection)
    End Function
End Module

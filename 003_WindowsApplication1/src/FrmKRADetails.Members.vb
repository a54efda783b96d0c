' Members that the KRA modification screen FrmKRADetails calls and no file declares:
' each in its smallest working form, with only what its callers use.
Partial Public Class FrmKRADetails
    ' The screen's events carry no values: their handlers take no arguments.
    Private Delegate Sub SaveEventHandler()
    Private Delegate Sub DeleteEventHandler()
    Private Delegate Sub QueryEventHandler()
    Private Delegate Sub FindEventHandler()
    Private Delegate Sub FirstRowEventHandler()
    Private Delegate Sub PreviousRowEventHandler()
    Public Delegate Sub PrintClickEventHandler()
    Public Delegate Sub CloseButtonClickEventHandler()
    Public Delegate Sub RefreshDataEventHandler()
    Public Delegate Sub ExtraClickEventHandler()
    Public Delegate Sub NextClickEventHandler()
    Public Delegate Sub PreviousClickEventHandler()
    Private Event BrowseClicked()
    Private Event DeleteClicked()
    Private Event EditClicked()
    Private Event CloseClicked()


    ' The controls the load (.16) fills that the designer pieces do not declare: the client master's KRA tab
    ' (UsrKRADetails) declares them under these names and types; InitializeComponent makes them with the others.
    Friend WithEvents ctxtckycno1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtckycno2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtckycno3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfhkraEID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfhkraposcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfhkravid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfhRelId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGenfathername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGenmothermaidenname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtkra2PlaceofBirth As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtShkraEID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshkrafathername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshkraregno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshkravid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtShRelId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthkraEID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthkraotheroccupation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthkravid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtThRelId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leFatherSpouseFlag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatherSpousePrefix As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefhckycidproof As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefhkraAppType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefhkragender As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leshckycidproof As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lethckycidproof As DevExpress.XtraEditors.LookUpEdit

    ' The director grid's cell editors that setkragrid (.15) gives its columns.
    Friend RepoCboKraFinyr As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
    Friend Repocbokrastatusid As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
    Friend RepoChkKraApp As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Friend RepoChkKraGrpId As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Friend Repodsgntxtbhx As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend Repokraaudite As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend Repokramarkstxtbhx As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend Repokrapartoiftxtbhx As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend Repokraso_statusuptxt As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend RepotxtDes As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend Repotxtkraaddminusparto As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend RepotxtKraColumn20 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend Repotxtkragrdreview As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend Repotxtkraself_remark As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend Repotxtkraunisat As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend RepotxtKraurl As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Friend RepotxtKraYear As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()

    ' The designer pieces declare the controls but no piece holds their InitializeComponent: it makes every control
    ' and component the pieces declare, names them and lays them out on the first tab page (ClientMasterLayout.LayDesignerParts),
    ' puts the toolbar's bar on the form and the tab pages on their tab controls.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SuspendLayout()
        ClientMasterLayout.LayDesignerParts(Me, "Bar1", "LDBarManager", "XtraTabPage1")
        ' The pages go on the tab controls by their numbers: 1 to 4 on the first, the others on the second.
        For Each page In {XtraTabPage1, XtraTabPage2, XtraTabPage3, XtraTabPage4, XtraTabPage5, XtraTabPage7}
            If page Is Nothing Then Continue For
            If page Is XtraTabPage1 OrElse page Is XtraTabPage4 Then XtraTabControl1.TabPages.Add(page) Else XtraTabControl2.TabPages.Add(page)
        Next
        XtraTabControl2.Dock = DockStyle.Bottom
        XtraTabControl2.Height = 200
        XtraTabControl1.Dock = DockStyle.Fill
        Me.Controls.Add(XtraTabControl1)
        Me.Controls.Add(XtraTabControl2)
        XtraTabControl1.BringToFront()
        ' The toolbar's ItemClick (.5) raises these for its Close and Edit items; the close (ExitBtn_CLickCheck) and
        ' Edit (BtnEdit_Click) are the given handlers of the same jobs.
        AddHandler CloseButtonClick, AddressOf ExitBtn_CLickCheck
        AddHandler ExtraClick, AddressOf BtnEdit_Click
        Me.KeyPreview = True
        Me.ClientSize = New Size(1000, 600)
        Me.Name = "FrmKRADetails"
        Me.Text = "KRA Modification"
        Me.ResumeLayout(False)
        cls1 = toolBar
        cls2 = commonFunctions
        gToolbar = toolBar
        gCommonFunction = commonFunctions
        gobjkraMod = modification
        mtooltip = toolTipCtrl
        dt = dtMaster
        CL = masterLookup
        clsMasterLookup = masterLookup
        ObjClsMasterLookup = masterLookup
        obj_lookup = masterLookup
        objloaddata = masterLookup
        objModify = modification
        moMasterlookup = masterLookup
        LookupObj = masterLookup
        oMasterLookupMgr = masterLookup
    End Sub

    ' The toolbar's items: LD_ToolBar names each by its text, and the given ItemClick (.5) dispatches these six names,
    ' in its order. No file gives their captions, so each shows its name.
    Private Const mcTb1KRAdetl As String = "barbtnPrint"
    Private Const mcTb2CRA As String = "barbtnClose"
    Private Const mcTb3Others As String = "barbtnRef1"
    Private Const mcSh1KRAdetls As String = "barbtnEdit"
    Private Const mcSh2CRA As String = "barbtnNex"
    Private Const mcSh3Others As String = "barbtnPre"

    ' The close (ExitBtn_CLickCheck) sets gblnClickClose once the user says Yes; FormClosing reads it as mbCloseForm.
    Private ReadOnly Property mbCloseForm As Boolean
        Get
            Return gblnClickClose
        End Get
    End Property

    ' The mode LD_EnableDisableToolBar takes on load and on Escape; no built piece sets it.
    Private mcModeParent As String
    ' PAN-wise update of the client's other accounts: its panel shows only when the company allows it.
    Private mePANwiseupb As Boolean = False

    ' The session the SQL builders (TORVEDOR) take first, under the names the pieces pass it.
    Private ReadOnly Property gLEAD As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property GlobalCompanyCode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property MainCompanyId As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    ' The KRA queries: TORVEDOR's clsModification.getkradetails, under the names the pieces call it.
    Private Function getKRADetails(poConnection As TORVEDOR.clsconnection, pnSelection As Integer, pcCondition As String, pcCommonNo As String, pcLoginType As String, pcPan As String, pcValue As String, pcBranchFilter As String, pcClientCode As String, pcCompanyInfo As String, Optional pcKsinSql As String = Nothing) As String
        Return CStr(modification.getkradetails(poConnection, pnSelection, pcCondition, pcCommonNo, pcLoginType, pcPan, pcValue, pcBranchFilter, pcClientCode, pcCompanyInfo, pcKsinSql))
    End Function
    Private ReadOnly Property CCKRADetails As TORVEDOR.clsModification
        Get
            Return modification
        End Get
    End Property

    ' Their readers: each runs its query through LD_DataTable (ModDataCall routes it on the login type); the other
    ' programs' logins, servers and modes they pass are the session's own.
    Private NotInheritable Class KraData
        Public Function GetDbRecords(sql As String, a As String, b As String, c As String, ByRef err As String, Optional mode As String = "") As DataTable
            Return LD_DataTable(sql, gcUserId, gcUserPass, gcDataString(0), err)
        End Function
        Public Function GetDStr(sql As String, a As String, b As String, c As String, ByRef err As String, Optional mode As String = "") As DataTable
            Return GetDbRecords(sql, a, b, c, err)
        End Function
        Public Function getTableNoSorting(sql As String, a As String, b As Object, c As String, ByRef err As String, Optional mode As String = "") As DataTable
            Return GetDbRecords(sql, a, "", c, err)
        End Function
    End Class
    Private ReadOnly OraDbConnect As New KraData, CCVS As KraData = OraDbConnect, gobjData As KraData = OraDbConnect
    Private GlobalDbMode As String = "", GlobalUserId As String = "", GlobalPassword As String = "", GlobalSchema As String = "", GlobalPOS As String = ""
    Private GlobalServers As String() = {""}, MainConnList As String() = {""}, gOracleDatabase As String() = {""}
    Private MainConnUser As String = "", MainConnPass As String = "", MainYearId As String = ""
    Private gDatabaseType As String = "", gServerDateFormat As String = "", gCLIENTMSTREPORTING As String = ""
    ' The user's details as the other program keeps them: (16) is the user type (ACC users edit FI clients).
    Private gUserDetails As String() = New String(16) {}, MainInp As String() = New String(16) {}
    Private dt1 As DataTable, Ldid As String = "", mstr As String = "", StrContNo As String = ""
    ' The common search's query of another program's query list, which no file holds.
    Private gcQuerySearch As String = "", AllQueryArray As String() = New String(119) {}

    Private ReadOnly Property gCaption As String
        Get
            Return Text
        End Get
    End Property

    ' The error handlers the pieces call, under their several names: the program's CatchOperations.
    Private Sub HandOnError(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private ReadOnly ShowExceptionError As Action(Of Exception, Object) = AddressOf HandOnError
    Private ReadOnly gExceptN As Action(Of Exception, Object) = AddressOf HandOnError
    Private ReadOnly CatchException As Action(Of Exception, Object) = AddressOf HandOnError
    Private ReadOnly romError As Action(Of Exception, Object) = AddressOf HandOnError
    Private ReadOnly ExceptionMsg As Action(Of Exception, Object) = AddressOf HandOnError
    Private ReadOnly MyExceptionHandler As Action(Of Exception, Object) = AddressOf HandOnError
    Private Sub showmessage(ex As Exception, frm As Object)
        HandOnError(ex, frm)
    End Sub

    ' The Load's builders of the generated "KRA Details" tabs: each puts a text field in the tab's layout; no file gives
    ' the fields' captions or names.
    Private Sub AddSampleTextEdit(lc As DevExpress.XtraLayout.LayoutControl, tabName As String)
        lc.Root.AddItem("", New DevExpress.XtraEditors.TextEdit())
    End Sub
    Private ReadOnly CreateSampleTextEditControlClient As Action(Of DevExpress.XtraLayout.LayoutControl, String) = AddressOf AddSampleTextEdit
    Private ReadOnly CreateSampleTextEditControlClient1 As Action(Of DevExpress.XtraLayout.LayoutControl, String) = AddressOf AddSampleTextEdit
    Private ReadOnly CreateSampleTextEditControlClient2 As Action(Of DevExpress.XtraLayout.LayoutControl, String) = AddressOf AddSampleTextEdit
    Private ReadOnly CreateSampleTextEditControlClient3 As Action(Of DevExpress.XtraLayout.LayoutControl, String) = AddressOf AddSampleTextEdit
    Private ReadOnly CreateSampleTextEditControlClient4 As Action(Of DevExpress.XtraLayout.LayoutControl, String) = AddressOf AddSampleTextEdit
    Private ReadOnly CreateSampleTextEditControlClient5 As Action(Of DevExpress.XtraLayout.LayoutControl, String) = AddressOf AddSampleTextEdit
    Private ReadOnly CreateSampleTextEditControlClient6 As Action(Of DevExpress.XtraLayout.LayoutControl, String) = AddressOf AddSampleTextEdit
    Private ReadOnly CreateSampleTextEditControlClient7 As Action(Of DevExpress.XtraLayout.LayoutControl, String) = AddressOf AddSampleTextEdit
    Private ReadOnly CreateSampleTextEditControlClient8 As Action(Of DevExpress.XtraLayout.LayoutControl, String) = AddressOf AddSampleTextEdit
    Private ReadOnly CreateSampleTextEditControlClient9 As Action(Of DevExpress.XtraLayout.LayoutControl, String) = AddressOf AddSampleTextEdit
    Private ReadOnly CreateSampleTextEditControlClient10 As Action(Of DevExpress.XtraLayout.LayoutControl, String) = AddressOf AddSampleTextEdit
    Private ReadOnly CreateSampleTextEditControlClient11 As Action(Of DevExpress.XtraLayout.LayoutControl, String) = AddressOf AddSampleTextEdit

    ' The KRA grid is the director grid that setkragrid (.15) loads.
    Private Sub ShowKRAGrid(clientNo As String)
        setkragrid("grVwkradirector")
    End Sub
    Private Sub gshwkradir(clientNo As String)
        ShowKRAGrid(clientNo)
    End Sub
    ' What these do no file holds (README): the address and header loads, the close after Find, the grid's cell
    ' editors, look-ups and error display, and query 19's holder tab. They stand empty so that their callers build.
    Private Sub gshwkraaddrInformation(clientNo As String)
    End Sub
    Private Sub ShowCAddressGrid(clientNo As String)
    End Sub
    Private Sub GetKRAHedData(clientNo As String)
    End Sub
    Private Sub BtnKRADetCloseClick(clientNo As String)
    End Sub
    Private Sub grVwkradirector_CustomRowCellEdit()
    End Sub
    Private Sub SetRepoGridLookupEdit(name As String, filter As String, displayMember As String)
    End Sub
    Private Sub WriteErr(view As DevExpress.XtraGrid.Views.Grid.GridView)
    End Sub
    Private Sub Show051_1(clientNo As String)
    End Sub
    ' The look-ups fill themselves when their editors are made (the HandleCreated handlers of .8 to .13).
    Private Sub populatelookup()
    End Sub

    ' The holders' fields that ShowKRADetails fills are cleared when the client has no KRA row for that holder: the
    ' first holder's fields carry "fhkra" in their names, the second's "shkra", the third's "thkra".
    Private Sub ClearHolder(part As String)
        For Each prop In GetType(FrmKRADetails).GetProperties(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.DeclaredOnly)
            If prop.Name.IndexOf(part, StringComparison.OrdinalIgnoreCase) < 0 Then Continue For
            Dim editor = TryCast(prop.GetValue(Me), DevExpress.XtraEditors.BaseEdit)
            If editor IsNot Nothing Then editor.EditValue = Nothing
        Next
    End Sub
    Private Sub Clear010_1()
        ClearHolder("fhkra")
    End Sub
    Private Sub Clear050_1()
        ClearHolder("shkra")
    End Sub
    Private Sub Clear060_1()
        ClearHolder("thkra")
    End Sub

    Private Function CheckQuote(Of T)(value As Object) As T
        Return LDcommonFunctions.NullToEmpty(Of T)(value)
    End Function

    ' Edit opens the KRA tabs for change as well.
    Private Sub enAblekraControl()
        gCommonFunction.LD_EnableChange(XtraTabControl2, True)
    End Sub
    ' Data access of ACC users to a record (Edit, .2): no file keeps its rule, so it decides nothing.
    Private Function validDataAccess(id As Integer) As Boolean
        Throw New NotSupportedException()
    End Function
    ' The look-ups' readers as the other programs' pieces call them (.8 to .13, .22 to .24): each runs the builder's
    ' query, its "{0}" schema prefix filled with none, through LD_DataTable; the logins, servers and sessions they
    ' pass are the session's own.
    Private Shared Function LookupRows(sql As String) As DataTable
        Dim lcErr As String = ""
        Return If(LD_DataTable(String.Format(sql, ""), gcUserId, gcUserPass, gcDataString(0), lcErr), New DataTable)
    End Function
    Private Delegate Function LookupReader(sql As String, a As String, b As String, c As String, ByRef message As String, d As String) As DataTable
    Private Function ReadLookup(sql As String, a As String, b As String, c As String, ByRef message As String, d As String) As DataTable
        Return LookupRows(sql)
    End Function
    Private ReadOnly GetNationalityTable As LookupReader = AddressOf ReadLookup
    Private ReadOnly getDataSource As LookupReader = AddressOf ReadLookup
    Private ReadOnly GetDataTable As LookupReader = AddressOf ReadLookup
    Private ReadOnly Funload_data As LookupReader = AddressOf ReadLookup
    Private ReadOnly populateLookupEdit As LookupReader = AddressOf ReadLookup
    Private ReadOnly CreatePagedDataTable As LookupReader = AddressOf ReadLookup

    ' The session object of the other programs whose pieces make up this screen, under the names each calls it
    ' (UserDetails, GCommanCls, GlobalVariables, exceptionProcedure, objExInterface, DBHelper, SharedFunctions): the SQL builders' session is
    ' LdSession, its logins and servers are empty (the readers use the program's own), errors go to CatchOperations.
    Private NotInheritable Class OtherSession
        Public ReadOnly Property sysoid As TORVEDOR.clsconnection = LdSession
        Public ReadOnly Property CompIDVbl As TORVEDOR.clsconnection = LdSession
        Public ReadOnly Property CurrentForm As TORVEDOR.clsconnection = LdSession
        Public token As String = "", userid As String = "", sessionid As String = "", ConnStr As String = "", DbType As String = ""
        Public UserPrefBranch As String = "", CompanyCode As String = "", UserCode As String = ""
        Public companyids As String() = {""}, DbNames As String() = {""}, ServerNames As String() = {""}
        ' The user's statuses as the other program keeps them: (16) is the KRA status ("Accepted" lists the PAN's clients).
        Public StatusValues As String() = New String(16) {}
        Public Function GetData(sql As String, ParamArray more As Object()) As DataTable
            Return LookupRows(sql)
        End Function
        Public Function GetDataTable_List(sql As String, a As String, b As String, c As String, ByRef filter As String, d As String) As DataTable
            Return LookupRows(sql)
        End Function
        Public Function LoadLookUpData(sql As String, a As String, b As String, c As String, ByRef caption As String, d As String) As DataTable
            Return LookupRows(sql)
        End Function
        Public Sub ShowException(ex As Exception, frm As Object)
            CatchOperations(ex, frm)
        End Sub
        Public Sub ELMessageBox(ex As Exception, frm As Object)
            CatchOperations(ex, frm)
        End Sub
        Public Sub CatchException(ex As Exception, frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class
    Private ReadOnly UserDetails As New OtherSession, GCommanCls As OtherSession = UserDetails, GlobalVariables As OtherSession = UserDetails
    Private ReadOnly exceptionProcedure As OtherSession = UserDetails, objExInterface As OtherSession = UserDetails
    Private ReadOnly DBHelper As OtherSession = UserDetails, SharedFunctions As OtherSession = UserDetails
    Private ReadOnly Property AppUserName As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property Language As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gsCompanyCode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gCompanyCode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property ReturnLookupid As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property sCurrUserName As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private gsConnectionString As String = "", gsUserID As String = "", gsMachineName As String = "", gsFinancialYear As String() = {""}
    Private gDatabaseName As String = "", gUserName As String = "", gBranchList As String() = {""}
    ' The builders' last argument as .9 passes it (Yes would ask for encrypted SQL).
    Private gDBConnection As String = ""
    Private KRATYPE As String = "", KeyScanID As String = "", MainTableID As String = "", objparamlist As String() = {""}
    Private psStrClientTrn As String = "", psStrConnection As String = "", psStrProvider As String = "", psArrDBParams As String() = {""}
    Private AppConnectionString As String = "", AppCompanyCode As String = "", AppBranchCode As String = "", AppUserRoles As String() = {""}
    Private DBConnectionString As String = "", gc_strApplicationPath As String = "", gc_strApplicationPath_Log As String = "", gc_strDBParams As String() = {""}
    Private xSession As String = ""

    ' The menu item (IMenuDetails.Menu, .24) as the other program names the main menu.
    Private NotInheritable Class ModuleMenu
        Public NotInheritable Class FormMenu
            Public Shared ReadOnly Property frmCCMMain As frmMenu
                Get
                    Return My.Forms.frmMenu
                End Get
            End Property
        End Class
    End Class
    ' The mandatory fields of a client's KRA details that "same as previous" (.24) checks: no file keeps them, so it
    ' decides nothing.
    Private Function ValidateMandatoryFields(clientId As Integer) As Boolean
        Throw New NotSupportedException()
    End Function
    ' The amount fields take digits only (.34).
    Private Sub KeyPressNumberOnly(sender As Object, e As KeyPressEventArgs)
        e.Handled = Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar))
    End Sub

    ' The SH/TH delete (Delete, .2): no built file holds it (the save, .3, is another program's engine and waits).
    Private Sub gProcessKRASHTHDeleteData()
    End Sub
End Class

Partial Public Class WaitForm
    ''' <summary>The wait window that a screen's constructor shows (FrmKRADetails) with the company's logo: its Load
    ''' sets this False once it is ready, which takes the window away; True shows it again.</summary>
    Public WriteOnly Property Displaylogo As Boolean
        Set(ByVal value As Boolean)
            Instance() = value
        End Set
    End Property
End Class

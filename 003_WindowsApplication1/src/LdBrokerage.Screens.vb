Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

' The members that the brokerage screens' pieces call on their own form and no piece holds, written from
' their callers. The SQL that their builders give comes from the hidden string
' table (README, Hidden strings), so the jobs that run it stop there.

Partial Public Class frmDisplayConScripBrok
    Private ReadOnly Property pcLoggedUser As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gstrCuco As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property pcDBType As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private ReadOnly Property gstrCucat As String
        Get
            Return mCucat
        End Get
    End Property
    Private pcDBConnectionType As String = "0"
    Private gstrLeCat As String = "0"

    ''' <summary>The grid starts with no slab rows; the scrip checks work on this form.</summary>
    Private Sub Initializegrid()
        objclsLdmasterDetails = objLdMasterDetails
        prmclsLdMasterDetail = objLdMasterDetails
        clsexecute = New CommonFuncLibrary.CommonFunction(Me)
        AddHandler grVwConScripbrokslab.KeyDown, Sub(sender, e) grVwConScripbrokslab_KeyDown(e)
    End Sub

    Private Function FillDataTable(pcSql As String, pcConnection As String) As DataTable
        Return GetDataTable(pcSql)
    End Function

    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        mCucat = "I"
        ctxtBrokCode.Text = String.Empty
        ctxtBrokDesc.Text = String.Empty
        ctxtBrokCode.Focus()
    End Sub

    Private Sub CArabicEdit()
        mCucat = "U"
        ctxtBrokDesc.Focus()
    End Sub

    ''' <summary>Checks the code against the firms and the grid's scrips; the statement that stores them is hidden.</summary>
    Private Sub SaveData()
        PrGetConScripBrok()
        PrCodExistsinFirm_Com()
    End Sub

    Private Sub delConScripBrok()
        mCucat = "D"
    End Sub

    ''' <summary>On loading, the slab grid takes the program's grid settings.</summary>
    Private Sub frmDisplayConScripBrok_Load(sender As Object, e As EventArgs) Handles Me.Load
        SetGridFeatures_Base(grVwConScripbrokslab)
    End Sub

    ''' <summary>F1 opens the brokerage screens' common help topic.</summary>
    Private Sub frmDisplayConScripBrok_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then Help.ShowHelp(Me, Application.StartupPath & "\LDCCM.chm", HelpNavigator.TopicId, "120601")
    End Sub

    ''' <summary>On closing, the screen lets its query builders and command helper go.</summary>
    Private Sub frmDisplayConScripBrok_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        objclsLdmasterDetails = Nothing
        clsexecute = Nothing
    End Sub
End Class

Partial Public Class frmLanbeDexExtracharge
    Private ReadOnly Property gcWork As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gcLogin As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private gcEncrypt As String = "0"

    Private Overloads Sub FillDNFillDisplay(pcSql As String, pcFields() As String, poFirmCombo As CheckedComboBoxEdit, pcEncrypt As String)
        FillDNFillDisplay(pcSql, pcFields, poFirmCombo)
    End Sub

    Private Sub SetFirmGridFeatures(poGridView As GridView)
        SetGridFeatures_Base(poGridView)
    End Sub

    Private Sub RegisterHelp(Of TInfo, THelp)(poForm As Object)
        moClsControlInfo.SetControlInfo(Of TInfo, THelp)(poForm)
    End Sub
End Class

Partial Public Class frmDeliveryDeviceBrok
    Private pDmForm As ZensaTroFormType
    Private mIsDefault As Object
    Private ReadOnly Property gcDatabaseType As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property msInstCode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gcSlabFlag As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private goConnection As String = "0"
    ''' <summary>The browse and find list the firms by number; their result's fields are separated by ",".</summary>
    Private BrowHead As String = "Firm_No"
    Private BrowValueField As String = "0"
    Private DefDelimeter As String = ","
    Private Const CONST_From_Value As String = "From_Value"
    Private ReadOnly Property moQuery As TORVEDOR.clsLdmasterdetails
        Get
            Return ClsDevice
        End Get
    End Property
    Private Property moLdDAHndlr As LdDeliveryDeviceBrok_Helper
        Get
            Return clsDeliveryBrok_Helper
        End Get
        Set(value As LdDeliveryDeviceBrok_Helper)
            clsDeliveryBrok_Helper = value
        End Set
    End Property

    ''' <summary>Builds the screen after its designer: the helpers, the firm list and the first record.</summary>
    Private Sub InitializeFormSettings()
        objLDcommon = ClsDevice
        FormNewrec()
        CCMFormDesign()
    End Sub

    Private Overloads Sub FillDNFillDisplay(pcSql As String, pcFields() As String, poFirmCombo As CheckedComboBoxEdit, pcConnection As String)
        FillDNFillDisplay(pcSql, pcFields, poFirmCombo)
    End Sub

    Private Function moDBEngnGlobal(pcSql As String, pcConnection As String) As DataView
        Return GetDataTable(pcSql).DefaultView
    End Function

    Private Function GetLookupTable(pcSql As String, pcServer As String, pcUser As String, pcSchema As String, ByRef pcName As String, pcConnection As String) As DataTable
        Return GetDataTable(pcSql)
    End Function

    Private Sub CommonAssign(poGridView As GridView)
        SetGridFeatures_Base(poGridView)
    End Sub

    ''' <summary>Add (1) or modify (0): the code is editable only on add; the fields open for input.</summary>
    Private Sub CommonFrmAdd(pnAdd As Integer, pnEnable As Integer, pnA As Integer, pnB As Integer, pnC As Integer)
        mCucat = If(pnAdd = 1, "I", "U")
        ctxtBrokCode.Enabled = (pnAdd = 1)
        If pnAdd = 1 Then ctxtBrokCode.Text = String.Empty
    End Sub

    ''' <summary>The slab grid holds at least one slab and each passes the screen's checks.</summary>
    Private Function validateGridSlab() As Boolean
        Return grVwDelbrokslab.RowCount > 0 AndAlso pDmForm.ValidateEndRs(True, "To_Value", 999999999.99)
    End Function

    ''' <summary>Checks the record; the statement that stores it comes from the hidden string table.</summary>
    Private Function CommonSave(ByRef pcResult As String) As Boolean
        Return CheckCodeExist(Nothing)
    End Function

    ''' <summary>On loading, the slab grid shows the slabs of the record shown (none before the first).</summary>
    Private Sub frmDeliveryDeviceBrok_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            FillDeliveryDeviceBrokslab(If(ctxtBrokCode.Text.Trim = String.Empty, Nothing, ctxtBrokCode.Text.Trim))
        Catch ex As Exception
            CommonError(ex, Me)
        End Try
    End Sub

    ''' <summary>F1 opens the delivery brokerage help topic, as the delivery brokerage screen does.</summary>
    Private Sub frmDeliveryDeviceBrok_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "Form_del_brok.htm")
    End Sub

    ''' <summary>On closing, the screen lets its data helper go.</summary>
    Private Sub frmDeliveryDeviceBrok_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        moLdDAHndlr = Nothing
    End Sub
End Class

Partial Public Class frmDisplayDelbrok
    Private ReadOnly Property mCompid As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gcInstCode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property pcCommonLoad As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property mCompanyID As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private ReadOnly Property pcSearchType As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private OraOfficeLocationCode As String = "0"
    Private plViewOption As String = "0"
    Private lcQryFldsFromName As String = "0"
    Private IsDisableDuringOperation As Boolean = False
    ''' <summary>Set when another screen opens this one on a brokerage code (pcDelBrok).</summary>
    Private gcCallFlg As Boolean = True
    Private gcSessionId As String = String.Empty
    Private ReadOnly Property gcCompCode As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property gcDbNames As String()
        Get
            Return gcDataString
        End Get
    End Property

    ''' <summary>The delivery screens compare the checker-maker flag with Y: the local TBLCCM tables.</summary>
    Private NotInheritable Class CcmConst
        Public Const CcmGlobalSpace As String = "Y"
    End Class
    Private NotInheritable Class CCMViewOptions
        Public Const SEARCH_ALL As String = "ALL"
    End Class
    ''' <summary>The slab grid's end and start columns.</summary>
    Private NotInheritable Class CCM_FIELDS
        Public Const HI_SALAB_SL_TO As String = "end"
        Public Const LO_SALAB_SL_FR As String = "From"
    End Class
    ''' <summary>The user, company and action the duplicate check names: the logged-in user's.</summary>
    Private NotInheritable Class MainModule
        Public Shared ReadOnly Property gcUserName As String
            Get
                Return gcUserId
            End Get
        End Property
        Public Shared ReadOnly Property gcCompCode As String
            Get
                Return gcUserId
            End Get
        End Property
        Public Shared ReadOnly Property gcActCode As String
            Get
                Return String.Empty
            End Get
        End Property
        Public Shared Function getClassDataSet(pcSql As String, pcFields As String) As DataTable
            Return GetDataTable(pcSql)
        End Function
    End Class

    ''' <summary>Builds the screen after its designer: its query builders, checks, firm list and first record.</summary>
    Private Sub AttachMenu()
        moDeldetails = New TORVEDOR.clsLdmasterdetails
        moRdoClass = moDeldetails
        mo_LdMasterdetail = moDeldetails
        moDelLnkFrm = New clsDelLnkFrm(Me, grVwDelbrokslab)
        InitializeForm()
        FormPreRunSubLevelOper()
    End Sub

    Private Sub CCMForm_Load()
        SetGridFeatures_Firm()
    End Sub

    Private Sub FinalMe()
        mHelper = Nothing
    End Sub

    Private Overloads Sub FillDNFillDisplay(pcSql As String, pcFields() As String, poFirmCombo As CheckedComboBoxEdit, pcConnection As String)
        FillDNFillDisplay(pcSql, pcFields, poFirmCombo)
    End Sub

    Private Function CreateAccessDataSource(pcSql As String, pcConnection As String) As DataView
        Return GetDataTable(pcSql).DefaultView
    End Function

    Private Sub SetGridColumnByDefaultFirmNameAtsuper(poGridView As GridView)
        SetGridFeatures_Base(poGridView)
    End Sub

    Private Function GetSelectedFirmNos() As String
        Return GetFirmNumber()
    End Function

    ''' <summary>Add (True) or modify: the code is editable only on add.</summary>
    Private Sub CommonBeforeOperation(pbAdd As Boolean, pbEnable As Boolean, pbA As Boolean, pbB As Boolean, pbC As Boolean)
        mCucat = If(pbAdd, "I", "U")
        ctxtBrokCode.Enabled = pbAdd
        If pbAdd Then ctxtBrokCode.Text = String.Empty
    End Sub

    Private Sub ctxtBrokDesc_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        ctxtBrokDesc.Text = ctxtBrokDesc.Text.Trim()
    End Sub

    Private Sub grVwDelbrokslab_KeyDown(e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then grVwDelbrokslab_PreviewKeyDown(e)
    End Sub

    Private Sub GetCheckedOrNot(pcBrokCode As String, pcFirms As String)
        FillFirmDetails(chkCboEditFirmNo)
    End Sub

    ''' <summary>The record passes the screen's checks; the statement that stores it comes from the hidden string table.</summary>
    Private Function SaveRecord() As Boolean
        Return mValidDataFromControlForMeth()
    End Function

    Private Function SaveFirmDetails(ByRef pcResult As String) As Boolean
        Return ld_Validations(pcResult)
    End Function
End Class

Partial Public Class frmDisplayJobBrok
    Private objCommonFrmFunc As CommonFrmFunc
    Private ReadOnly Property mcHoCode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property Domain As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private ReadOnly Property msShowBox As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private BhavcopyDb As String = "0"
    Private gceZensaTro As String = "0"
    Private SwitchUAT As String = "LD"
    Private IsAccEnrolled As Boolean = False
    ''' <summary>Set when another screen opens this one on a brokerage code (pcJobBrok).</summary>
    Private gbOpenFromLink As Boolean = True
    Private Const FREETEXTDELIM As String = "~"
    Private Const CTXTDELIM As String = "|"
    Private Const ZeroVal As String = "0"
    Private Const ZeroStr As String = "0.00"
    Private Const ColonSign As String = ":"
    Private Const SUCCESSUSCASE As String = "99"
    Private Const firmmsg As String = "Firm No cannot be empty"
    Private Const BROKCODE_TOOLTIPMSG As String = "Brokerage Code cannot be empty"
    Private Const Brokname_msg As String = "Brokerage Name cannot be empty"
    ' The field names of the brokerage record the save sends, each followed by its value.
    Private Const AUTHENTICATED As String = "Firms="
    Private Const TASKSCOMMISSION As String = "Year="
    Private Const USERCUCAT As String = "Mode="
    Private Const BROKCODE As String = "BrokCode="
    Private Const BROK_NAME As String = "BrokName="
    Private Const BROK_MINRATE As String = "MinBrok="
    Private Const BROK_MINTOTAL As String = "MinTotalBrok="
    Private Const BROk_MINAPP As String = "MinApplicability="
    Private Const SECSLAB As String = "Slabs="
    Private Const SAVEDTIME As String = "SavedBy="
    Private Const BROK_MAXAMT As String = "MaxOrderBrok="
    Private Const SCHCURRENCY As String = "Currency="
    Private Const BROK_FARMONMINI As String = "FarMonthMini="
    Private Const BROK_minorderper As String = "MinOrderPer="
    Private Const BROK_FOMAXBROK As String = "FOMaxBrok="
    Private Const BROK_MINTOTALCASHBROK As String = "MinTotalCashBrok="
    Private Const BROK_MAXORDERPERLEG_2 As String = "MaxOrderBrokLeg2="
    Private Const BROK_TOTALBROKPERLEG_2 As String = "TotalBrokLeg2="
    Private Const BROK_OPEN_BROKERAGE As String = "OpenBrok="
    Private Const BROK_LOTWISE_BROK As String = "LotwiseBrok="
    Private ServicesType As String = "0"
    Private ReadOnly Property DataSecurity As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private ReadOnly Property LoginDate As String
        Get
            Return Format(Now, "yyyyMMdd")
        End Get
    End Property
    Private ReadOnly oCCMCltFact As New BrokerageSchemaClient

    Private NotInheritable Class ApplicationConstants
        Public Const APPLICATIONCABINETNAME As String = "ZENSATRO"
    End Class
    Private NotInheritable Class ApplicationCodeTable
        Public Const Brok_Default As String = "IsDefault="
    End Class
    Private NotInheritable Class Constants
        Public Const ERRORSTATUS As Integer = 0
        Public Const ERRORCODES As Integer = 1
    End Class
    Private NotInheritable Class ResMsg
        Public Const rsErrSaveRecord As String = "Record Saved Successfully"
    End Class
    Private NotInheritable Class eZensaTro
        Public Const ZensaTroLive As String = "Y"
    End Class
    ''' <summary>The user's brokerage-scheme mode (U: update) and currency the save sends.</summary>
    Private NotInheritable Class oVariables
        Public Const Brokshm As String = "I"
        Public Const Currency As String = "INR"
    End Class
    Private NotInheritable Class frmAutomate
        Public Shared ReadOnly Property MnuBarUser As frmMenu
            Get
                Return My.Forms.frmMenu
            End Get
        End Property
    End Class
    ''' <summary>The columns of the brokerage record and slab grid and the screen's modes.</summary>
    Private NotInheritable Class LDConst
        Public Const LBJobBrkCode As String = "BrokCode"
        Public Const LBJobBrkName As String = "BrokName"
        Public Const LBMinBrok As String = "MinBrok"
        Public Const LBMinTotalBrok As String = "MinTotalBrok"
        Public Const LBMinApplicability As String = "MinApplicability"
        Public Const LBMaxOrderBrok As String = "MaxOrderBrok"
        Public Const LBFarMonthMini As String = "FarMonthMini"
        Public Const LBMinOrderPer As String = "MinOrderPer"
        Public Const LBFOMaxBrok As String = "FOMaxBrok"
        Public Const LBMaxOrdBrokLeg2 As String = "MaxOrdBrokLeg2"
        Public Const LBTotBrokLeg2 As String = "TotBrokLeg2"
        Public Const LBOpenBrok As String = "OpenBrok"
        Public Const LBLotwiseBrok As String = "LotwiseBrok"
        Public Const LBSetAsDefault As String = "IsDefault"
        Public Const Maker As String = "Maker"
        Public Const Checker As String = "Checker"
        Public Const Status As String = "Status"
        Public Const FirmNo As String = "FirmNumber"
        Public Const LBUpper2 As String = "End"
        Public Const LBLower2 As String = "Start"
        Public Const includechecbox As String = "ISSELECT"
        Public Const SetfalseWithfalseValue As Boolean = False
        Public Const simulationPartyCaption As String = "Y"
        Public Const AddModeCaption As String = "I"
        Public Const EditModeCaption As String = "U"
        Public Const AlwaysStatusA As String = "A"
        Public Const DecRetStrReplace As String = ":"
        Public Const JobBrokCodePreWhere As String = "BrokCode = '"
        Public Const JobBrokRoleModule As String = "JOBBROKADD"
        Public Const JobBrokRoleForm As String = "JOBBROKEDIT"
        Public Const JobBrokRoleCaption As String = "JOBBROKDEL"
    End Class
    ''' <summary>The query builder and the helpers of the normal brokerage screen: TORVEDOR's and the program's own.</summary>
    Private NotInheritable Class General
        Public Shared ReadOnly Property spDisplayJobBrok2 As TORVEDOR.clsconnection
            Get
                Return LdSession
            End Get
        End Property
        Public Shared Sub ComErr(ex As Exception, frm As Object)
            CatchOperations(ex, frm)
        End Sub
        Public Shared Sub setCurrentDoKey(poGridView As GridView)
            poGridView.OptionsBehavior.Editable = False
        End Sub
        Public Shared Function FillRecordSet(pcSql As String, pcConnection As String) As DataView
            Return LdBrokerageMembers.GetData(pcSql, pcConnection).DefaultView
        End Function
    End Class
    Private NotInheritable Class GridLayoutHelper
        Public Shared Sub RestoreLayout(Of TInfo)(poForm As FrmCore)
            SetDefaultValueAtLoad(Of TInfo)(poForm)
        End Sub
    End Class
    Private ReadOnly Property SpQueries As TORVEDOR.clsLdmasterdetails
        Get
            Return ldMasterDet
        End Get
    End Property

    Private Overloads Sub FillDNFillDisplay(pcSql As String, pcFields() As String, poFirmCombo As CheckedComboBoxEdit, pcConnection As String)
        FillDNFillDisplay(pcSql, pcFields, poFirmCombo)
    End Sub

    Private Overloads Function GetDataTable(pcSql As String, pcConnection As String) As DataTable
        Return LdBrokerageMembers.GetData(pcSql, pcConnection)
    End Function

    ''' <summary>Builds the screen after its designer: the query builders, the slab checks, the firm list and the first record.</summary>
    Private Sub SetupForm()
        moJobBrokTrn = ldMasterDet
        objbl = New clsBrokerageBL(Me, grVwJobbbrokslab)
        moGridValidation = New clsGridValidation(Me, grVwJobbbrokslab)
        InitLocalVar()
    End Sub

    Private Sub ResetControls()
        SetFormInitial()
    End Sub

    Private Sub DisplayJobBrokSlab(pcBrokCode As String, pcFirmNo As String)
        FillJobBrokSlab(pcBrokCode, pcFirmNo)
    End Sub

    ''' <summary>Add opens the fields with an empty code, modify opens them on the record shown.</summary>
    Private Sub SetNavigationFlag(pbAdd As Boolean, pbA As Boolean, pbB As Boolean, pbC As Boolean)
        mCucat = If(pbAdd, LDConst.AddModeCaption, LDConst.EditModeCaption)
        ctxtBrokCode.Enabled = pbAdd
        If pbAdd Then ctxtBrokCode.Text = String.Empty
    End Sub

    Private Sub SetFocusedColumnAfterError(e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
        grVwJobbbrokslab_FocusedColumnChanged(e)
    End Sub

    Private Sub SetPriviousAfterError(e As KeyEventArgs)
        If e.KeyCode = Keys.Insert Then insertrow(e)
    End Sub

    Private Function CheckRecordValidations() As Boolean
        Return SchedulecheckControls()
    End Function

    Private Function SaveUpdateRecord(ByRef pcResult As String) As Boolean
        Return SchFunction_1(pcResult)
    End Function
End Class

Partial Public Class frmDisplayTurnover
    Private mGridValidatorInit As Boolean
    Private gloCommonGridOpeartion As CommonGridOperation
    Private ReadOnly Property gloDataFacadeCrvr As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gcCompanyCode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property cmode As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private ReadOnly Property gcFinYear As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private ReadOnly Property LdDisqueries As TORVEDOR.clsLdmasterdetails
        Get
            Return clsldMasterNormal
        End Get
    End Property
    Private Property loOperationHelper As LanbeDexTurnover_Helper
        Get
            Return _helper
        End Get
        Set(value As LanbeDexTurnover_Helper)
            _helper = value
        End Set
    End Property
    ''' <summary>The user's info row; its role (index 16) names a margin or rate-based scheme.</summary>
    Private ReadOnly Property gsm_IN_DTL As String()
        Get
            Return gUserInfo
        End Get
    End Property
    Private gsExch As String = "0"
    Private goConnection As String = "0"
    Private gbMemberAdminRepaired As Boolean = False
    Private gbFindRecord As Boolean = True
    Private mLogCucat As String = String.Empty
    Private BrokDefaultValue As String
    Private Const gc_strCodeNonPoolCoding As String = "Y"
    Private Const gc_FIRMCODE_STR As String = "Firm: select the firms of this brokerage."
    Private Const gc_DOM As String = "I"
    Private Const gc_AOM As String = "U"
    Private Const gc_DOM_CODE As String = "I"
    Private Const gc_NO_STR As String = "0"
    Private Const chSemi As String = ";"
    Private Const chPipe As String = "|"
    Private Const SPACE1 As Char = " "c
    Private Const CC_FromValue As String = "Start"
    Private ReadOnly oDmgr As New TurnoverDataManager
    ''' <summary>The find and browse list brokers by firm; their result's fields are separated by ",".</summary>
    Private pcBrowTitle As String = "BROKER"
    Private pcDatabaseName As String = "0"
    Private Const pcTagSplit As String = ","
    Private Const pcTagSplit_O As String = ":"
    Private Const ROLENAME As String = "TURNBROKADD"
    Private Const ROLEDESC As String = "TURNBROKEDIT"
    Private Const OPERATION As String = "TURNBROKDEL"
    Private NotInheritable Class pcLoginMania
        Public Shared ReadOnly Property ConnectionString As TORVEDOR.clsconnection
            Get
                Return LdSession
            End Get
        End Property
    End Class

    ''' <summary>The logged-in user, database and messages of the turnover save.</summary>
    Private NotInheritable Class Terminal
        Public Const PARA_PREFIX As String = "i"
        Public Shared ReadOnly Property ID As String
            Get
                Return gcUserId
            End Get
        End Property
        Public Shared ReadOnly Property CONFIRMED_USER As String
            Get
                Return gcUserId
            End Get
        End Property
        Public Shared ReadOnly Property DB_LIST As String()
            Get
                Return gcDataString
            End Get
        End Property
        Public Shared Function ShowMessage(pcMsg As String, Optional pcCaption As String = Nothing, Optional poButtons As MessageBoxButtons = MessageBoxButtons.OK, Optional poIcon As Object = MessageBoxIcon.Information, Optional pFrm As XtraForm = Nothing) As DialogResult
            Return LdGeneralMastersGlobals.ShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
        End Function
    End Class
    Private NotInheritable Class pcCommonRoutine
        Public Shared Function DRAVOLIOShowMessage(pcMsg As String, Optional pcCaption As String = Nothing, Optional poButtons As MessageBoxButtons = MessageBoxButtons.OK, Optional poIcon As Object = MessageBoxIcon.Information, Optional pFrm As XtraForm = Nothing) As DialogResult
            Return LdGeneralMastersGlobals.ShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
        End Function
    End Class
    Private NotInheritable Class FormHelper
        Public Shared Sub Register(Of TInfo)(poForm As FrmCore)
            SetDefaultValueAtLoad(Of TInfo)(poForm)
        End Sub
    End Class

    ''' <summary>Builds the screen after its designer: the query builders, the slab checks, the firm list and the first record.</summary>
    Private Sub SetFormDefaults()
        _ldmaster = clsldMasterNormal
        oFirm = clsldMasterNormal
        objLdm = clsldMasterNormal
        mGridValidator = New GridValidator(Me, grVwTurnbrokslab)
        oFirmBL = New clsFirmDetsBL(Me, grVwTurnbrokslab)
        InitializeComponents()
        SetAccessRights()
    End Sub

    Private Sub InitializeMasterGrid()
        DisplayGrid()
    End Sub

    Private Overloads Sub FillDNFillDisplay(pcSql As String, pcFields() As String, poFirmCombo As CheckedComboBoxEdit, pcConnection As String)
        FillDNFillDisplay(pcSql, pcFields, poFirmCombo)
    End Sub

    Private Overloads Function GetDataTable(pcSql As String, pcConnection As String) As DataTable
        Return LdBrokerageMembers.GetData(pcSql, pcConnection)
    End Function

    ''' <summary>The rows as a view; none (Nothing) when the query failed, which the program has shown.</summary>
    Private Function RetrieveDataSet(pcSql As String, pcConnection As String) As DataView
        Return LdBrokerageMembers.GetData(pcSql, pcConnection)?.DefaultView
    End Function

    Private Sub ParentExceptionFunction(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub

    Private Sub ShowException(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub

    Private Sub SetGridDefaults(poGridView As GridView)
        SetGridFeatures_Base(poGridView)
    End Sub

    Private Sub LoadBrokSlab(pcBrokCode As String, pcFirms As String)
        DisplayGrid(pcBrokCode, pcFirms)
    End Sub

    Private Sub grVwTurnbrokslabKeyDown(e As KeyEventArgs)
        GridAfterSpaceBarControl(e)
    End Sub

    Private Sub grVwTurnbrokFocusedColumnChanged(e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
        frmDisplayTurnover_grVwTurnbrokslabFocusedColumnChanged(e)
    End Sub

    ''' <summary>Add (True) or modify: the code is editable only on add.</summary>
    Private Sub VisibleMenu(pbAdd As Boolean, pbEnable As Boolean, pbA As Boolean, pbB As Boolean, pbC As Boolean)
        mCucat = If(pbAdd, gc_DOM, gc_AOM)
        ctxtBrokCode.Enabled = pbAdd
        If pbAdd Then ctxtBrokCode.Text = String.Empty
    End Sub

    Private Sub chkCboEditFirmNo_SelectedIndexChanged(sender As Object, e As EventArgs)
        DisplayGrid()
    End Sub

    Private Function CommonAfterSave() As Boolean
        Return CheckValidations()
    End Function

    Private Function SaveDetail(ByRef pcResult As String) As Boolean
        Return GetInsCommand(pcResult)
    End Function

    Private Function CheckGridDetails(pbAllRows As Boolean) As Boolean
        Return grVwTurnbrokslab.RowCount > 0
    End Function
End Class

Partial Public Class frmDisplayTerminalBrok
    Private objLdAppHelper As LdApplicationHelpers
    Private ReadOnly Property m_LBServers As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property Cm_Co As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property customer As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property Cm_User As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private ReadOnly Property MasterResType As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private ReadOnly Property CurrentUIMode As String
        Get
            Return mCucat
        End Get
    End Property
    Private ReadOnly Property FlashInsertHelper As String
        Get
            Return mCucat
        End Get
    End Property
    Private ReadOnly Property PickFromCcmFacade As TORVEDOR.clsLdmasterdetails
        Get
            Return LoadDBDetails
        End Get
    End Property
    Private ReadOnly Property mnuMenu As frmMenu
        Get
            Return My.Forms.frmMenu
        End Get
    End Property
    Private Property m_CllhFormEvent As LanbeDexTeminalBrok_Helper
        Get
            Return obj
        End Get
        Set(value As LanbeDexTeminalBrok_Helper)
            obj = value
        End Set
    End Property
    Private ReadOnly Property LBServers As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private ResDBType As String = "0"
    Private Cm_conStr As String = "0"
    Private ResType As String = "0"
    Private ResDBName As String = String.Empty
    Private m_DBServers As String = String.Empty
    Private gesFileName As String = "LD"
    Private IsViewOnlyForm As Boolean = False
    ''' <summary>Set when another screen opens this one on a brokerage code (pcTermBrok).</summary>
    Private IsAutoSearchTransNo As Boolean = True
    Private UcNonEditColumns As Object = Nothing
    Private Const UIModeInsertText As String = "I"
    Private Const UIModeEditText As String = "U"
    Private Const ViewState As String = "I"
    Private Const NewState As String = "U"
    Private Const gcCharPipe As String = "|"
    Private Const gcCharTilde As String = "~"
    Private Const DataOkStringValue As String = "99"
    Private Const DisplayDesktopTerminalBrok As String = "DisplayDesktopTerminalBrok"
    Private Const DBTBNAME_HELP As String = "\LDCCM.chm"
    ' The columns of the terminal brokerage record and its slab grid.
    Private Const DBTBFLD_BROK As String = "BrokCode"
    Private Const DBTBFLD_TERMINAL As String = "Terminal"
    Private Const DBTBFLD_MINBROK As String = "MinBrok"
    Private Const DBTBFLD_MAKER As String = "Maker"
    Private Const DBTBFLD_CHECK As String = "Checker"
    Private Const DBTBFLD_STATUS As String = "Status"
    Private Const DBTBFLD_ISDEFAULT As String = "IsDefault"
    Private Const DBTBFLD_FARBROK As String = "FarBrok"
    Private Const DBTBFLD_MINBROKFARCONTRCT As String = "MinBrokFarContract"
    Private Const DBTBFLD_TERMMINBROK As String = "TermMinBrok"
    Private Const DBTBFLD_FIRM As String = "FirmNumber"
    Private Const DBTBFLD_GROUPS As String = "ID"
    Private Const DBTBFLD_rATE As String = "BrokRise"
    Private Const DBTBFLD_AMTFROM As String = "TermCode"
    Private Const DISPFLD_SMGROUP_TRADE As String = "0"
    Private ReadOnly moTerminalService As New TerminalBrokerageService

    Private NotInheritable Class BarItemConstants
        Public Const ExitMenu As String = UCMenuBar.MenuCaption.Exit
        Public Const HelpMenu As String = UCMenuBar.MenuCaption.Refresh
    End Class

    ''' <summary>Builds the screen after its designer: the query builders, the slab checks, the firm list and the first record.</summary>
    Private Sub SetFormDefaults()
        moLdMasterDetail = LoadDBDetails
        LDOBJECT = LoadDBDetails
        ValidateInstance = New Validator(Me, grVwTerminalbrok)
        InitializeForm()
        ModifyFormForSecurities()
    End Sub

    Private Sub IntializeDisplayResource()
        FillDNFillGrid()
    End Sub

    Private Sub SetCurrentLanbeDexConScripHelper(Of TInfo)(poForm As FrmCore)
        SetDefaultValueAtLoad(Of TInfo)(poForm)
    End Sub

    Private Overloads Sub FillDNFillDisplay(pcSql As String, pcFields() As String, poFirmCombo As CheckedComboBoxEdit, pcConnection As String)
        FillDNFillDisplay(pcSql, pcFields, poFirmCombo)
    End Sub

    Private Overloads Function GetDataTable(pcSql As String, pcConnection As String) As DataTable
        Return LdBrokerageMembers.GetData(pcSql, pcConnection)
    End Function

    Private Function GetDisplayGridDT(pcSql As String, pcConnection As String) As DataView
        Return LdBrokerageMembers.GetData(pcSql, pcConnection).DefaultView
    End Function

    Private Sub ShowErrMsgBox(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub

    Private Sub ExceptionMgr(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub

    Private Function CustomMesgBox(pcMsg As String, Optional pcCaption As String = Nothing, Optional poButtons As MessageBoxButtons = MessageBoxButtons.OK, Optional poIcon As Object = MessageBoxIcon.Information, Optional pFrm As XtraForm = Nothing) As DialogResult
        Return ShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function

    Private Function LdError(pcCommand As String, parInputs As ArrayList, pcDatabase As String, pcServers As String, pcServer As String, pnMode As Integer) As Object
        Return moTerminalService.Send(pcCommand, parInputs, pcDatabase, pcServers, pcServer, pnMode)
    End Function

    Private Sub CmbFirmNoBindScrips(pcBrokCode As String, pcFirms As Object)
        FillDNFillGrid()
    End Sub

    Private Sub CheckEditable(e As KeyEventArgs)
        grVwTerminalbrok_PreviewKeyDown(e)
    End Sub

    Private Sub CellDisplayTextChanged(e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
        grVwFirmDetails_FocusedColumnChanged(e)
    End Sub

    ''' <summary>Add (True) or modify: the code is editable only on add.</summary>
    Private Sub EnableDisplayAfterNewSave(pbAdd As Boolean, pbEnable As Boolean, pbA As Boolean, pbB As Boolean, pbC As Boolean)
        mCucat = If(pbAdd, UIModeInsertText, UIModeEditText)
        ctxtBrokCode.Enabled = pbAdd
        If pbAdd Then ctxtBrokCode.Text = String.Empty
    End Sub

    Private Function CommonAfterEditMsg(ByRef pcResult As String) As Boolean
        Return IsBrokDeclarationOk(pcResult)
    End Function

    Private Sub xfrmaddDisplayTerminalBrokitem()
        SetDefaultValues()
    End Sub

    Private Sub xfrmEditdsipTeminalbrokItem()
        EditDefaultValues()
    End Sub

    Private Sub xfrmSaveDisplayTerminalBrok()
        DBOperationAfterSave()
    End Sub

    Private Sub xfrmDeletedisplayTerminalBrok()
        CommonAfterOperation()
    End Sub
End Class

Partial Public Class frmDisplayOptionBrok
    Private moGdRowUpDownHelper As LdGridRowUpDownHelper
    Private mIsDefault As Object
    Private ReadOnly Property CurrentDpCode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property mcSearchStr As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property msFormCaption As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private ReadOnly Property CallMode As String
        Get
            Return mCucat
        End Get
    End Property
    Private ReadOnly Property defHostLoginID As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property TransServerList As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private Property clsDataLayer As LanbeDexOptionBrok_Helper
        Get
            Return pcLanbeDexOptionBrok
        End Get
        Set(value As LanbeDexOptionBrok_Helper)
            pcLanbeDexOptionBrok = value
            mObjDisplayOptionBrok_Helper = value
        End Set
    End Property
    Private MainConnection As String = "0"
    Private cCnStr As String = "0"
    Private iniConvID As String = String.Empty
    Private SessionID As String = String.Empty
    Private TransConnection As String = String.Empty
    Private IsWriterBrokerRole As Boolean = False
    ''' <summary>Set when another screen opens this one on a brokerage code (pcOptionBrok).</summary>
    Private ConfigSdat As Boolean = True
    Private Const valSepOne As String = "|"
    Private Const valsepfour As String = "="
    Private Const valSepRecord As String = "~"
    Private Const TransSessionKey As String = "Session_Id="
    Private Const TransSuccessCode As String = "99"
    Private Const ErrMsgMarker As String = "Error"
    Private Const ErrMsgSeparator As Char = "~"c
    Private Const ErrMsgPrefix As String = "Error:"
    Private Const C_GRANT_DISP As String = "I"
    Private Const C_GRANT_DEL_DISP As String = "U"
    Private Const C_CHM_FILE_NAME As String = "\LDCCM.chm"
    Private Const C_FN_DISPLAYOPTBROK As String = "120501"
    Private Const C_ID_OPTIONGEN_BR As String = "120502"
    Private Const C_ID_OPTIONGEN_BR_DES As String = "120503"
    Private Const C_FN_OPTIONGEN_FIRMS As String = "120504"
    Private Const C_BROK_MINBROK As String = "120505"
    Private Const C_FN_OPTBROK_DFLT As String = "120506"
    Private Const FM_FN As String = "OPTBROKADD"
    Private Const MN_FN As String = "OPTBROKEDIT"
    Private Const SM_MF_FN_DISPLAYOPTIONBRKS As String = "OPTBROKDEL"
    Private Const colBrokCode As String = "OPTBROK_ID"
    Private Const colBrokCodeAlias As String = "OPTBROK_ID"
    Private ReadOnly moOptionService As New OptionBrokerageService

    ''' <summary>The option brokerage record's columns and captions, and its query builder.</summary>
    Private NotInheritable Class clsDisplayOptionBroker
        Public Const colSLABFROM_AMOUNT As String = "SLABFROM_AMOUNT"
        Public Const colSLABTO_AMOUNT As String = "SLABTO_AMOUNT"
        Public Const colBroker As String = "BROKERAGE"
        Public Const colFirmNo As String = "FIRMNO"
        Public Const colCucat As String = "CUCAT"
        Public Const ColCucat2 As String = "CUCAT"
        Public Const CodeMaker As String = "MAKER"
        Public Const CodeChecker As String = "CHECKER"
        Public Const CodeRecDate As String = "RECDATE"
        Public Const ColOptionbrok As String = "Option brokerage"
        Public Const COLBrok As String = "Brokerage Code cannot be empty"
        Public Const COLBrokDesc As String = "Brokerage Description cannot be empty"
        Public Const DispFirmNo As String = "Firm No cannot be empty"
        Public Const DispBroker As String = "Brokerage"
        Public Const DispSlabFrom As String = "the start amount"
        Public Const DispSlabTo As String = "The end amount"
        Public Const DefaultNullText As String = ""
        Public Shared Function getDisplayOptionBrok(poSession As TORVEDOR.clsconnection, pnMode As Integer, pcCode As String, pcFirm As String, pcFlag As String, pcConnection As String) As String
            Return New TORVEDOR.clsLdmasterdetails().getDisplayOptionBrok(poSession, pnMode, pcCode, pcFirm, pcFlag, pcConnection)
        End Function
    End Class
    Private NotInheritable Class CallType
        Public Const ConCallAdd As String = "I"
    End Class
    Private NotInheritable Class MasterTables
        Public Const OptionBrok As String = "TBLOPTIONBROKMASTER"
        Public Const OptionBrokAlias As String = "TBLCCMOPTIONBROKMAST"
    End Class
    Private NotInheritable Class OptionBrok
        Public Const BrokDesc As String = "Brokerage Code"
    End Class
    Private NotInheritable Class ConScripBrok
        Public Const mnuExit As String = UCMenuBar.MenuCaption.Exit
        Public Const mnuColumnFilter As String = UCMenuBar.MenuCaption.Refresh
    End Class
    Private NotInheritable Class MenuDefinitions
        Public NotInheritable Class RoleMenus
            Public Shared ReadOnly Property RootMenuItemsForRole As frmMenu
                Get
                    Return My.Forms.frmMenu
                End Get
            End Property
        End Class
    End Class

    ''' <summary>Builds the screen after its designer: the query builders, the slab checks, the firm list and the first record.</summary>
    Private Sub InitializeForm()
        mObjMasDet = pcldmasterdetails
        mObjSearchAssignHelper = New SearchAssignHelper(Me, grVwOptionbrok)
        Initialization()
    End Sub

    Private Overloads Sub FillDNFillDisplay(pcSql As String, pcFields() As String, poFirmCombo As CheckedComboBoxEdit, pcConnection As String)
        FillDNFillDisplay(pcSql, pcFields, poFirmCombo)
    End Sub

    Private Function ReadonlyRecords(pcSql As String, pcConnection As String) As DataView
        Return LdBrokerageMembers.GetData(pcSql, pcConnection).DefaultView
    End Function

    Private Function PopRecordset(pcSql As String, pcConnection As String) As DataTable
        Return LdBrokerageMembers.GetData(pcSql, pcConnection)
    End Function

    Private Sub HandleException(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub

    Private Sub ErrorExceptionHandling(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub

    Private Sub ShowCustomerDetailPanel(poGridView As GridView)
        SetGridFeatures_Base(poGridView)
    End Sub

    Private Sub ProcessPreviousData(Of TInfo)(poForm As FrmCore)
        SetDefaultValueAtLoad(Of TInfo)(poForm)
    End Sub

    Private Function ExecTransaction(pcCommand As String, parParams As ArrayList, pcSession As String, pcConnection As String, pcServer As String, pnMode As Integer) As String
        Return moOptionService.ExecTransaction(pcCommand, parParams, pcSession, pcConnection, pcServer, pnMode)
    End Function

    Private Sub FillProductDetails(pcBrokCode As String, pcFirms As String)
        SetFillMstDetails(pcBrokCode, pcFirms)
    End Sub

    ''' <summary>Add (True) or modify: the code is editable only on add.</summary>
    Private Sub SetControlState(pbAdd As Boolean, pbEnable As Boolean, pbA As Boolean, pbB As Boolean, pbC As Boolean)
        mCucat = If(pbAdd, C_GRANT_DISP, C_GRANT_DEL_DISP)
        SetControlEnableDisable(pbAdd)
        If pbAdd Then ctxtBrokCode.Text = String.Empty
    End Sub

    Private Function ValidateRecord() As Boolean
        Return CheckMandatoryMstFields()
    End Function

    Private Function ProcessRecord(ByRef pcResult As String) As Boolean
        Return ConstructTransactionXml(pcResult)
    End Function

    Private Sub KeyHandler(e As KeyEventArgs)
        grVwOptionbrok_PreviewKeyDown(e)
    End Sub

    Private Sub FillFirmleveGridDetails(e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
        grVwOptionbrok_FocusedColumnChanged(e)
    End Sub

    Private Sub display_add_form_header()
        AdjustButtons()
    End Sub
End Class

Partial Public Class frmNormalDeviceBrok
    Private myObjCommon As LDCommon
    Private myObjPeriodMapping As LdPeriodMapping
    Private _IsDefault As Object
    Private ReadOnly Property gcCompanyCode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gcFinancialYear As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private ReadOnly Property PADQ As TORVEDOR.clsLdmasterdetails
        Get
            Return Ldmasterdetails
        End Get
    End Property
    Private ReadOnly Property psCommonMaster As TORVEDOR.clsLdmasterdetails
        Get
            Return Ldmasterdetails
        End Get
    End Property
    ' The query builder's last argument: "0" asks for its text encrypted with a salt for the other LD_DataTable
    ' (LDconnection.vb, out of the build) to decrypt and cut off; this program's runs a query as it is given.
    Private gcConnectionName As String = String.Empty
    Private gbLimitMenuItems As Boolean = False
    Private Const xcIncludeSpclChars As String = "'"
    Private Const TIME_EMPTY_RULE As String = "N"
    Private Const TIME_LABEL_NAME As String = "End amount"
    Private Const LBLINCLUSIVEBROK As String = "Brokerage"
    Private Const CONSTANTSTATUSLABELNAME As String = "Slab: Press Enter on the last row to add a row."
    Private Const pscUniqueStringSaperator As String = ","
    Private Const pcUniqueStringSaperator As String = ","
    ' The field names of the brokerage record the save sends, each followed by its value.
    Private Const LBLTOTALBROKLABEL As String = "MinTotalBrok="
    Private Const LBLMINBROKLABEL As String = "MinBrok="
    Private Const LBLMINBROKAPPLICABILITY As String = "MinApplicability="
    Private Const TxtMaxOrderBrokScripWise As String = "MaxOrderBrok="
    Private Const TxtFarContracts As String = "FarContractBrok="
    Private Const TxtMinBrokpaisa As String = "MinOrderPer="
    Private Const TxtFoMaxBrok As String = "FOMaxBrok="
    Private Const TxtMinBrokCash As String = "MinTotalCashBrok="
    Private Const TxtMaxOrderBrokLeg2ScripWise As String = "MaxOrderBrokLeg2="
    Private Const TxtMinTotBrokLeg2 As String = "MinTotalBrokLeg2="
    Private ReadOnly SessionClientTcpMaster As New DeviceGatewayClient
    ' The slab grid's columns under the names the save and checks use.
    Private ReadOnly Property colBegin As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return ColStart
        End Get
    End Property
    Private ReadOnly Property colEndTime As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return colEnd
        End Get
    End Property
    Private ReadOnly Property colTs As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return colBrokRs
        End Get
    End Property
    Private ReadOnly Property colBeginDate As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return ColDSquareRs
        End Get
    End Property
    Private ReadOnly Property colEndDate As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return ColVSquareRs
        End Get
    End Property
    Private ReadOnly Property colBeginTime As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return colOpenPosRs
        End Get
    End Property
    Private ReadOnly Property colFutBrokerage As DevExpress.XtraGrid.Columns.GridColumn
        Get
            Return ColBrokerage
        End Get
    End Property

    ''' <summary>The report kinds the query builder takes: the navigator's list, the display and the slab grid.</summary>
    Private NotInheritable Class enumReportType
        Public Const DISPLAY_DATA As Integer = 3
        Public Const CSV As Integer = 1
        Public Const DATATABLE As Integer = 2
    End Class
    Private NotInheritable Class enumParentMenues
        Public Shared ReadOnly Property mnuDeliveryDeviceBrok As DevExpress.XtraBars.BarButtonItem
            Get
                Return My.Forms.frmMenu.mnuNormalDeviceBrok
            End Get
        End Property
    End Class
    Private NotInheritable Class MenuID
        Public Const RefreshDN As String = UCMenuBar.MenuCaption.Refresh
        Public Const BackAdd As String = UCMenuBar.MenuCaption.Browse
    End Class
    Private NotInheritable Class Message
        Public Const BROKERAGE_MESSAGE_TEXT As String = "Brokerage must be a number from 0 to 100."
    End Class
    ''' <summary>The names of the record's fields in the list its save sends, and the reply's success prefix.</summary>
    Private NotInheritable Class MessageCaption
        Public Const VSQUARENUM As String = "Square-up brokerage"
        Public Const COMPACCOUNTNAME As String = "WB"
        Public Const STREAMTYPE As String = "Firms="
        Public Const PROVIDER As String = "Provider="
        Public Const LOCATION As String = "Mode="
        Public Const BROKCODE As String = "BrokCode="
        Public Const DEVICE_NAME As String = "Device="
        Public Const BROKNAME As String = "BrokName="
        Public Const ISDEFAULT As String = "IsDefault="
        Public Const BROKSLAB As String = "Slabs="
        Public Const BUSINESSPROFILETYPE As String = "Profile="
        Public Const ACTION As String = "Address="
        Public Const MAXOPENPOSITIONBROK As String = "MaxOpenPosBrok="
        Public Const OPENPOSITIONLOTWISEBROK As String = "OpenPosLotwiseBrok="
        Public Const DefineBroker As String = "DefineBroker"
        Public Const [True] As String = "99"
    End Class
    Private NotInheritable Class Enumerations
        Public Enum Security
            BROKER
        End Enum
        Public Enum ProcessingFlag
            L
        End Enum
    End Class
    ''' <summary>The client's address, role and version the gateway request carries.</summary>
    Private NotInheritable Class Globals
        Public Const Role As Integer = 0
        Public Const Async As Boolean = False
        Public Const SenderPortNumber As Integer = 0
        Public Const VersionWB As String = "CCM"
        Public Const Provider As String = "ORACLE"
        Public Shared ReadOnly Property SenderIpAddress As String
            Get
                Return "127.0.0.1"
            End Get
        End Property
        Public Shared ReadOnly Property CommonOverWeb As String()
            Get
                Return gcDataString
            End Get
        End Property
        Public Shared Sub LogException(ex As Exception, frm As Object)
            CatchOperations(ex, frm)
        End Sub
        Public Shared Function ShowMessageBox(pcMsg As String, Optional pcCaption As String = Nothing, Optional poButtons As MessageBoxButtons = MessageBoxButtons.OK, Optional poIcon As Object = MessageBoxIcon.Information, Optional pFrm As XtraForm = Nothing) As DialogResult
            Return ShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
        End Function
    End Class
    ''' <summary>The user, database and messages the screen's queries and saves use.</summary>
    Private NotInheritable Class psCCMSystemInfo
        Public Const mcCreateRowtoCustomer As Boolean = True
        Public Const csSQLWithORAAP As String = ""
        Public Shared ReadOnly Property UserNameCommon As TORVEDOR.clsconnection
            Get
                Return LdSession
            End Get
        End Property
        Public Shared ReadOnly Property CoBrCode As String
            Get
                Return gcBrokslabcheckermaker
            End Get
        End Property
        Public Shared Function CheckNull(Of T)(value As Object) As T
            Return LdBrokerageMembers.CheckNull(Of T)(value)
        End Function
        Public Shared Function ReturnDataTable(pcSql As String, pcConnection As String) As DataTable
            Return LdBrokerageMembers.GetData(pcSql, pcConnection)
        End Function
        Public Shared Sub DisplayError(ex As Exception, frm As Object)
            CatchOperations(ex, frm)
        End Sub
        Public Shared Function DisplayMessageWithOkCancel(pcMsg As String, Optional pcCaption As String = Nothing, Optional poButtons As MessageBoxButtons = MessageBoxButtons.OK, Optional poIcon As Object = MessageBoxIcon.Information, Optional pFrm As XtraForm = Nothing) As DialogResult
            Return ShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
        End Function
    End Class

    ''' <summary>Builds the screen after its designer: the query builders, the slab checks, the firm list and the first record.</summary>
    Private Sub InitForm()
        objclsLdmasterdetails = Ldmasterdetails
        prInitializeMe()
    End Sub

    Private Sub InitializeControls()
        prFillJobbbrokslab()
    End Sub

    Private Overloads Sub FillDNFillDisplay(pcSql As String, pcFields() As String, poFirmCombo As CheckedComboBoxEdit, pcConnection As String)
        FillDNFillDisplay(pcSql, pcFields, poFirmCombo)
    End Sub

    Private Sub prCatchHandler(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub

    Private Sub prMakeItemReadyOnly(poGridView As GridView)
        poGridView.OptionsBehavior.Editable = False
    End Sub

    Private Sub RptDesignsB4Print(Of TInfo)(poForm As FrmCore)
        SetDefaultValueAtLoad(Of TInfo)(poForm)
    End Sub

    Private Function GetDeliveryDeviceBrok(pnRole As Integer, pnMode As Integer, pcCode As String, pcFirm As String, pcFlag As String, pbAsync As Boolean) As String
        Return objclsLdmasterdetails.getDeliveryDeviceBrok(LdSession, pnMode, pcCode, pcFirm, pcFlag)
    End Function

    Private Function ValidateGridBeforeSave(pbAllRows As Boolean, pcColRate As String, pcCaption As String, pcColStart As String, pcColEnd As String, pnMax As Double) As Boolean
        Return myObjCommon.ValidateEndRs(pbAllRows, pcColEnd, pnMax) AndAlso myObjCommon.ValidateStartAndEnd(TIME_LABEL_NAME & " must be more than the start amount.", pcColStart, pcColEnd, pbAllRows)
    End Function

    Private Function ValidateGridBeforeAdd(poGridView As GridView, pcColEnd As String) As ValidateParameters
        Return myObjCommon.FindMaxValueRow(poGridView, pcColEnd)
    End Function

    Private Function ValidateCells(pbAllRows As Boolean, pcColEnd As String, pbFocusCol As Boolean) As Boolean
        Return myObjCommon.ValidateEndRs_Min(pbAllRows, pcColEnd, pbFocusCol)
    End Function

    Private Function ValidateGridColumnOnMaxCount(pcCaption As String, pcColStart As String, pcColEnd As String, pbAllRows As Boolean) As Boolean
        Return myObjCommon.ValidateStartAndEnd(pcCaption & " must be more than the start amount.", pcColStart, pcColEnd, pbAllRows)
    End Function

    Private Function ValidateGridEmptyCell(pbAllRows As Boolean, pbFocusCol As Boolean, pcCaption As String, pcMessage As String) As Boolean
        Return myObjCommon.ValidateOtherCols_Brokerage(pbAllRows, pbFocusCol, ColBrokerage.FieldName, pcCaption)
    End Function

    Private Function ValidateAndDisplayMessageforDSquarecell(pbAllRows As Boolean, pbFocusCol As Boolean) As Boolean
        Return myObjCommon.ValidateOtherCols_VSquare(pbAllRows, ColDsquare.FieldName, "Delivery square-up brokerage", pbFocusCol)
    End Function

    Private Function ValidateGridColumnRange(pbAllRows As Boolean, pcColName As String, pcCaption As String, pbFocusCol As Boolean) As Boolean
        Return myObjCommon.ValidateOtherCols_VSquare(pbAllRows, ColVSquare.FieldName, pcCaption, pbFocusCol)
    End Function

    Private Function ValidateAndDisplayMessageofOpenPositioncell(pbAllRows As Boolean, pbFocusCol As Boolean) As Boolean
        Return myObjCommon.ValidateOtherCols_VSquare(pbAllRows, ColOpenPosition.FieldName, "Open position brokerage", pbFocusCol)
    End Function

    Private Function CheckControlValidation(poControl As Control, pcMessage As String) As Boolean
        Return ValidateSearchControl(poControl, pcMessage)
    End Function

    Private Function CheckNumericEditValidationCheckyValue(pbAllRows As Boolean, pcColName As String, pbFocusCol As Boolean) As Boolean
        Return Val(dtxtminbrok.Text) >= 0
    End Function

    Private Function CheckCalcEditMaxValidation(pbAllRows As Boolean, pnMax As Double, pcColName As String) As Boolean
        Return Val(dtxtminbrok.Text) <= pnMax
    End Function

    Private Function CheckCalcEditValueRange(pbAllRows As Boolean, pcMin As String, pcMax As String) As Boolean
        Return Val(dtxtMaxOrderBrok.Text) = 0 OrElse Val(dtxtMaxOrderBrok.Text) >= Val(dtxtminbrok.Text)
    End Function

    Private Sub FillDetailsGrid(pcBrokCode As String, pcFirms As String)
        prFillJobbbrokslab(pcFirms, pcBrokCode)
    End Sub

    Private Sub DuplicateRowInGrid(e As KeyEventArgs)
        grVwJobbbrokslab_PreviewKeyDown(e)
    End Sub

    Private Sub ValidateGridCell(e As KeyEventArgs)
        If e.KeyCode = Keys.Delete Then myObjCommon.RemoveRowFromGrid(e)
    End Sub

    Private Sub CheckIfBeingCopied(e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
        grVwJobbbrokslab_FocusedColumnChanged(e)
    End Sub

    ''' <summary>Add (True) or modify: the code is editable only on add.</summary>
    Private Sub SetControlsState(pbAdd As Boolean, pbA As Boolean, pbB As Boolean, pbC As Boolean)
        mCucat = If(pbAdd, "I", "U")
        SetControlStatus(pbAdd)
        If pbAdd Then ctxtBrokCode.Text = String.Empty
    End Sub

    Private Function SaveDfValue(ByRef pcResult As String) As Boolean
        Return PrepareDefineData(pcResult)
    End Function
End Class

Partial Public Class frmDisplayClScripBrok
    Private objCommonFunctions As CommonFunctions
    Private objBaseValidateOperations As frmDisplayClScripBrok_BaseUserOperations
    Private ReadOnly Property GET_ClscripBrokDetails As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property LD_Company As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property HdnCucatSelected As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private ReadOnly Property CONS_APP_CHARGESLAB As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private ReadOnly Property LanbeDexClientScrip As TORVEDOR.clsLdmasterdetails
        Get
            Return broksDetails
        End Get
    End Property
    Private ReadOnly Property msgBoxResult As DialogResult
        Get
            Return mnuBarAutomate.msgBoxResult
        End Get
    End Property
    Private ReadOnly Property moLdcommFunc As LDcommonFunctions
        Get
            Return mnuBarAutomate.moLdcommFunc
        End Get
    End Property
    Private DatabaseType As String = "0"
    Private psBrow As String = "0"
    Private CAN_ALLOW_FORM_Shown As Boolean = False
    Private Const SQLDb As String = "SQL"
    ' The slab grid's and the record's columns.
    Private Const CONST_ColScripCode As String = "ScripCode"
    Private Const CONST_ColFirm As String = "FirmNumber"
    Private Const CONST_ColLetter As String = "ClientCode"
    Private Const CONST_ColFrom As String = "From"
    Private Const CONST_ColTo As String = "To"
    Private Const CONST_ColBrokStart As String = "Brokerage"
    Private Const CONST_ColBrokEnd As String = "BrokerageRs"
    Private Const CONST_NonDel As String = "Settlement"
    Private Const CONST_m_AccName As String = "Slab"
    Private Const CONST_RowCountExceedsMsg As String = "End amount must be more than the start amount."
    Private Const CONST_Firm As String = "Client Code"
    Private Const CONST_ColFirmText As String = "Firm"
    Private Const CONST_ColClientName2 As String = "ldfibs@cmldlink"
    Private Const CONST_ColScripName As String = "ldfibs@cmldlink"
    Private Const ConstScripSeg As String = "Scrip Code"
    Private Const COnfFirmRate As String = "','"
    Private Const CONST_DSS As String = "I"
    Private Const CONST_DP As String = "U"
    Private Const CONST_SPACE_CHAR As String = ":"
    Private Const CONST_COLON_CHAR As String = ","
    Private Const CONST_DisplayMnuClScripBrok As String = UCMenuBar.MenuCaption.Refresh
    Private Const CONST_DisplayMnuClScripBrokSLAB As String = UCMenuBar.MenuCaption.Browse
    Private Const InsertDefaultValue As String = "N"
    Private Const NEW_LEAD_SCRIP As String = "Slab: Press F7 to add a row."
    Private Const SearchFormClientCodeCap As String = "Search : Client Code"
    Private Const ClientCodeColwidth As String = "80,200"
    Private Const ClientCodeOrderBy As String = " Order by oowncode "
    Private Const ClientCodeSearchFieldsList As String = "Client Code§OOWNCODE¥Client Name§FIBSACCT"
    Private Const CONS_LDCCMCOMMONHELPFILE As String = "\LDCCM.chm"
    Private Const CONS_LDCCMCOMMONHELPFILETOPICID As String = "120601"

    Private NotInheritable Class BarMenuVariables
        Public Shared ReadOnly Property mnuclscripbrok As DevExpress.XtraBars.BarButtonItem
            Get
                Return My.Forms.frmMenu.mnuclscripbrok
            End Get
        End Property
    End Class
    Private NotInheritable Class LDLookup
        Public Shared Sub FillLook(Of TInfo)(poForm As FrmCore)
            SetDefaultValueAtLoad(Of TInfo)(poForm)
        End Sub
    End Class
    ''' <summary>The client scrip brokerage screen's slab checks under its names: JobBrokGridValidation's.</summary>
    Private Class CommonFunctions
        Inherits JobBrokGridValidation
        Public Sub New(poForm As XtraForm, poGridView As GridView)
            MyBase.New(poForm, poGridView)
        End Sub
        Public Sub CommonAfterOpFillAutoFillForCommon()
            CommonGridView_Operation()
        End Sub
        Public Function ValidateIsRowCountEqual(pbAllRows As Boolean, pcColEnd As String, pcCaption As String, pcMessage As String, pcColStart As String, pnMax As Double) As Boolean
            Return ValidateEndRs(False, pcColEnd, pnMax) AndAlso ValidateStartAndEnd(pcMessage, pcColStart, pcColEnd, False)
        End Function
        Public Function ValidateRowCountExceeds(poGridView As GridView, pcColName As String) As ValidateParameters
            Return FindMaxValueRow(poGridView, pcColName)
        End Function
        Public Function ValidateEndColumn(pbAllRows As Boolean, pcColEnd As String, pbFocusCol As Boolean) As Boolean
            Return ValidateEndRs_Min(pbAllRows, pcColEnd, pbFocusCol)
        End Function
        Public Function ValidateBrokerage(pbAllRows As Boolean, pbFocusCol As Boolean, pcColName As String, pcCaption As String) As Boolean
            Return ValidateOtherCols_Brokerage(pbAllRows, pbFocusCol, pcColName, pcCaption)
        End Function
        Public Function ValidateDSquare(pbAllRows As Boolean, pbFocusCol As Boolean) As Boolean
            Return ValidateOtherCols_VSquare(pbAllRows, "DSquare", "Delivery square-up brokerage", pbFocusCol)
        End Function
        Public Function ValidateSettle(pbAllRows As Boolean, pcColName As String, pcCaption As String, pbFocusCol As Boolean) As Boolean
            Return ValidateOtherCols_VSquare(pbAllRows, pcColName, pcCaption, pbFocusCol)
        End Function
        Public Function ValidateOpenPos(pbAllRows As Boolean, pbFocusCol As Boolean) As Boolean
            Return ValidateOtherCols_VSquare(pbAllRows, "OpenPos", "Open position brokerage", pbFocusCol)
        End Function
    End Class
    ''' <summary>The client and scrip checks of the screen: FirmExistence's.</summary>
    Private Class frmDisplayClScripBrok_BaseUserOperations
        Inherits FirmExistence
        Public Sub New(poForm As Object)
            MyBase.New(poForm)
        End Sub
    End Class

    ''' <summary>Builds the screen after its designer: the query builders, the slab and client checks, the firm list.</summary>
    Private Sub InitializeForm()
        objclLdmasterdetails = broksDetails
        frmDisplayClScripBrok_Initialize()
    End Sub

    Private Sub formLoadEvents()
        FillGridDetails()
    End Sub

    Private Overloads Sub FillDNFillDisplay(pcSql As String, pcFields() As String, poFirmCombo As CheckedComboBoxEdit, pcConnection As String)
        FillDNFillDisplay(pcSql, pcFields, poFirmCombo)
    End Sub

    Private Function CreateDataSource(pcSql As String, pcConnection As String) As DataView
        Return LdBrokerageMembers.GetData(pcSql, pcConnection).DefaultView
    End Function

    Private Sub SetEditors_Tag(poGridView As GridView)
        SetGridFeatures_Base(poGridView)
    End Sub

    Private Sub HandleError(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub

    Private Function ShowLdMessage(pcMsg As String, Optional pcCaption As String = Nothing, Optional poButtons As MessageBoxButtons = MessageBoxButtons.OK, Optional poIcon As Object = MessageBoxIcon.Information, Optional pFrm As XtraForm = Nothing) As DialogResult
        Return ShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function

    ''' <summary>Writes the slab grid to an Excel file the user picks, as the program's grids export.</summary>
    Private Sub ExportGridToExcel(poGridView As GridView, poForm As Form, pbA As Boolean, poB As Object, poC As Object, pbD As Boolean, pbE As Boolean, pbF As Boolean)
        Using loDialog As New SaveFileDialog With {.Filter = "Excel (*.xls)|*.xls", .FileName = Text & ".xls"}
            If loDialog.ShowDialog(poForm) = DialogResult.OK Then poGridView.ExportToXls(loDialog.FileName)
        End Using
    End Sub

    ''' <summary>Add (True) or modify: the codes are editable only on add.</summary>
    Private Sub CommonEnableControls(pbAdd As Boolean, pbA As Boolean, pbB As Boolean, pbC As Boolean, pbD As Boolean, pbE As Boolean, pbF As Boolean)
        mCucat = If(pbAdd, CONST_DSS, CONST_DP)
        SetEditable(pbAdd)
    End Sub

    Private Sub RefreshFirmSelection(sender As Object, e As EventArgs, poArgs As Object)
        FillFirmDetails(chkCboEditFirmNo)
    End Sub

    Private Sub CommonFormKeyDown(e As KeyEventArgs)
        If e.KeyCode = Keys.F2 Then CallSearchScreenOnF2(e)
    End Sub

    Private Function CheckComboEditBoxClose() As Boolean
        Return Not GetFirmNumber().Equals(String.Empty)
    End Function

    Private Function grconFirmdataload() As Boolean
        FillFirmDetails(chkCboEditFirmNo)
        Return True
    End Function

    Private Function Validate_Save() As Boolean
        Return CodeExtis_Click() AndAlso CodeExistsInFirm_Scrip_Click()
    End Function

    ''' <summary>Checks the record; the statement that stores it comes from the hidden string table.</summary>
    Private Function SaveOrUpdateDeatilMaster(ByRef pcResult As String) As Boolean
        Return Validate_Save()
    End Function

    ''' <summary>On closing, the screen lets its query builders go.</summary>
    Private Sub frmDisplayClScripBrok_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        objclLdmasterdetails = Nothing
    End Sub
End Class

Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

' The members that the brokerage screens' pieces call on their own form and no piece holds, written from
' their callers (group B-LD-brokerage). The SQL that their builders give comes from the hidden string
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

    Private Function RetrieveDataSet(pcSql As String, pcConnection As String) As DataView
        Return LdBrokerageMembers.GetData(pcSql, pcConnection).DefaultView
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

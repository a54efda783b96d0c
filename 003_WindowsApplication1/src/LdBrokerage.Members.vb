Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

' The classes, globals and members that the L&D brokerage screens call and no
' file holds, written from their callers with only the members called. Each points at the program's own
' helper that does the same work: null checks at NullToEmpty, messages at ZensatroShowMessage, errors at
' CatchOperations, queries at GetDataTable (ModDataCall routes them on the login type). The SQL builders
' (TORVEDOR.clsLdmasterdetails) take the session as their first argument: the screens pass it under many
' names, which all give LdSession.

Module LdBrokerageMembers
    ''' <summary>The session the screens hand to TORVEDOR's query builders (they read only the Oracle text).</summary>
    Friend ReadOnly LdSession As New TORVEDOR.clsconnection

    Friend Function CheckNull(Of T)(value As Object) As T
        Return LDcommonFunctions.NullToEmpty(Of T)(value)
    End Function
    Friend Function ChkNullValue(Of T)(value As Object) As T
        Return CheckNull(Of T)(value)
    End Function
    Friend Function getCheckedData(Of T)(value As Object) As T
        Return CheckNull(Of T)(value)
    End Function
    Friend Function nvlVal(Of T)(value As Object) As T
        Return CheckNull(Of T)(value)
    End Function

    Friend Sub ShowError(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Friend Sub SFormOralces(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub

    Friend Function CCMMsgBox(pcMsg As String, Optional pcCaption As String = Nothing, Optional poButtons As MessageBoxButtons = MessageBoxButtons.OK, Optional poIcon As Object = MessageBoxIcon.Information, Optional pFrm As XtraForm = Nothing) As DialogResult
        Return ShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function
    Friend Function LDMsgBox(pcMsg As String, Optional pcCaption As String = Nothing, Optional poButtons As MessageBoxButtons = MessageBoxButtons.OK, Optional poIcon As Object = MessageBoxIcon.Information, Optional pFrm As XtraForm = Nothing) As DialogResult
        Return ShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function

    Friend Function GetData(pcSql As String, poConnection As Object) As DataTable
        Return GetDataTable(pcSql)
    End Function
    Friend Function CommonFetch(pcSql As String, pcEncrypt As String) As DataTable
        Return GetDataTable(pcSql)
    End Function

    ''' <summary>
    ''' The saves the brokerage screens send through a service of their own (brokerage schema, transaction, terminal,
    ''' data manager, gateway) run as this program's saves do: LD_ExecProcedure with the procedure the caller names, in
    ''' ZENSATRO (db/116), its result first, then each of the caller's fields in order (the value after a field's
    ''' "name="). The procedure's result is the reply.
    ''' </summary>
    Friend Function ExecNamedProcedure(pcProcedure As String, parFields As ArrayList) As String
        Dim larParams As New ArrayList From {"oresult¥O¥C¥"}
        For Each loField As Object In parFields
            Dim lcField As String = CStr(loField)
            larParams.Add("i" & larParams.Count & "¥I¥C¥" & lcField.Substring(lcField.IndexOf("="c) + 1))
        Next
        Return CStr(LD_ExecProcedure("ZENSATRO." & pcProcedure, larParams, gcUserId, gcUserPass, gcDataString(0), 1))
    End Function

    Friend Sub LD_ErrorNew(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Friend Sub CommonError(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub

    ''' <summary>A restricted role sees only Refresh and Browse; the seeded users have full rights.</summary>
    Friend gbRestrictedRole As Boolean = False

    ''' <summary>
    ''' Joins a screen's controls with the help-text class TInfo (fields named as the controls), as the
    ''' screens that name both classes do with ClsControlInfo; these name no help class, so none is shown.
    ''' </summary>
    Friend Sub SetDefaultValueAtLoad(Of TInfo)(poForm As FrmCore)
        poForm.moClsControlInfo.SetControlInfo(Of TInfo, NoHelpTopics)(poForm)
    End Sub

    Friend Class NoHelpTopics
    End Class
    Friend Sub SetFormLevelDetails(Of TInfo)(poForm As FrmCore)
        SetDefaultValueAtLoad(Of TInfo)(poForm)
    End Sub

    Friend Sub LDErrorMsg(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Friend Sub CcmExceptionHandler(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Friend Sub ld_Error(ex As Exception, frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Friend Function ld_MsgBox(pcMsg As String, Optional pcCaption As String = Nothing, Optional poButtons As MessageBoxButtons = MessageBoxButtons.OK, Optional poIcon As Object = MessageBoxIcon.Information, Optional pFrm As XtraForm = Nothing) As DialogResult
        Return ShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function

    ''' <summary>The two toolbar items a screen keeps while another operation runs: Refresh and Browse.</summary>
    <Runtime.CompilerServices.Extension>
    Friend Function Del_Name(poBar As UCMenuBar) As String
        Return UCMenuBar.MenuCaption.Refresh
    End Function
    <Runtime.CompilerServices.Extension>
    Friend Function Lock(poBar As UCMenuBar) As String
        Return UCMenuBar.MenuCaption.Browse
    End Function

    ''' <summary>Runs the count query its caller assembles from pieces and gives its value.</summary>
    Friend Function GetValue(pcTable As String, parQuery As ArrayList, pcCompany As String, pcSession As String, pcDatabase As String, pnMode As Integer) As Object
        Dim loTable As DataTable = GetDataTable(String.Join("", parQuery.ToArray()))
        Return If(loTable Is Nothing OrElse loTable.Rows.Count = 0, String.Empty, loTable.Rows(0)(0).ToString())
    End Function

    ''' <summary>The brokerage screens run in the full client, not in the read-only LD mode.</summary>
    Friend gbLdMode As Boolean = False
    Friend gnClientNo As String = String.Empty
    ''' <summary>The slot of the procedure's result in its parameter list, and the connection slot it runs on.</summary>
    Friend CCMOutputidx As Integer = 0
    Friend garrOutParams() As String = {""}
    Friend gaSchemaNames() As String = {""}
    ''' <summary>The database the client logged in to (gcDataString(0)).</summary>
    Friend ReadOnly Property gcServerName As String
        Get
            Return gcDataString(0)
        End Get
    End Property

    Friend ReadOnly Property msSysDtToday As String
        Get
            Return Format(Now, "dd/MM/yyyy")
        End Get
    End Property

    ''' <summary>
    ''' Runs a save procedure of the ZENSATRO schema with the values its caller lists, in order (i1, i2, ...), and its
    ''' result at the slot pnOutIndex, as LD_ExecProcedure takes them ("name¥direction¥type¥value").
    ''' </summary>
    Friend Function CommonExecSP(pcProcedure As String, parParams As ArrayList, pcDate As String, pnOutIndex As Integer, pcConnection As String, pnMode As Integer) As String
        Dim larParams As New ArrayList
        For Each loValue As Object In parParams
            larParams.Add("i" & (larParams.Count + 1) & "¥I¥C¥" & CStr(loValue))
        Next
        larParams.Insert(pnOutIndex, "oresult¥O¥C¥")
        Return CStr(LD_ExecProcedure("ZENSATRO." & pcProcedure, larParams, gcUserId, gcUserPass, gcDataString(0), pnMode))
    End Function
End Module

Namespace Global.CCMService
    ''' <summary>The form's operation role under the name the delivery brokerage screen gives it: CCMRole.</summary>
    Friend Class CCMRole
        Inherits Global.WindowsApplication1.CCMRole
        Public Sub New(pcAddRoleName As String, pcEditRoleName As String, pcDeleteRoleName As String, pcForm As Object)
            MyBase.New(pcAddRoleName, pcEditRoleName, pcDeleteRoleName, pcForm)
        End Sub
    End Class
    Friend NotInheritable Class CCMAccess_Type
        Public Const FORM_OPERATION_ROLE As String = "FORM_OPERATION_ROLE"
    End Class
    Friend NotInheritable Class CCMRoleSubType
        Public Const OPERATION_ROLE As String = "OPERATION_ROLE"
    End Class
End Namespace

Namespace Helpers
    Public Class OperationParameters
    End Class
End Namespace

Namespace DisplayModuleUI
    Public Class frmDisplayDelbrok_Loader_Bu
    End Class
End Namespace

Namespace CommonFuncLibrary
    ''' <summary>The scrip search and firm check the contract scrip screen calls: FirmExistence's.</summary>
    Friend Class CommonFunction
        Inherits FirmExistence
        Public Sub New(pFormObj As Object)
            MyBase.New(pFormObj)
        End Sub
    End Class
End Namespace

''' <summary>
''' The user-category and firm-list constants of the contract scrip screen: the categories it compares
''' mCucat with are the add ("I") and modify ("U") modes, the broker scheme separates firm numbers by "~".
''' </summary>
Friend Class CCMGLOBALS
    Friend Class CucatConst
        Friend Class Types
            Friend Const DBA As String = "I"
            Friend Const AdminOperations As String = "U"
            Friend Const DisplayUser As String = "I"
            Friend Const AdminUser As String = "U"
        End Class
    End Class
    Friend Class ddlSchemeConst
        Friend Const _Broker As String = "~"
        Friend Const _Security As String = "ldfibs@cmldlink"
    End Class
End Class

Namespace Global.A
    ''' <summary>The turnover brokerage slab grid's columns.</summary>
    Friend NotInheritable Class Col
        Public Const Start As String = "Start"
        Public Const EndC As String = "EndRange"
        Public Const JobBrok As String = "JobBrok"
        Public Const StartBrok As String = "JobBrokRs"
        Public Const DeliveryBrok As String = "DelBrok"
        Public Const EndBrok As String = "DelBrokRs"
        Public Const JobShare As String = "JobShare"
        Public Const Increment As String = "JobShareRs"
        Public Const DeliveryShare As String = "DelShare"
        Public Const [End] As String = "DelShareRs"
        Public Const Type As String = "Type"
        Public Const Status As String = "Status"
    End Class
    ''' <summary>The turnover brokerage screen's messages and the prefixes its save result carries.</summary>
    Friend NotInheritable Class Str
        Public Const EndAboveStart As String = "End amount must be more than the start amount."
        Public Const JobBrok_Invalid As String = "Jobbing brokerage must be a number of zero or more."
        Public Const DeliveryBrok_Invalid As String = "Delivery brokerage must be a number of zero or more."
        Public Const DeliveryShare_Invalid As String = "Delivery share must be a number of zero or more."
        Public Const JobShare_Invalid As String = "Jobbing share must be a number of zero or more."
        Public Const FirmNo_Empty As String = "Firm No cannot be empty"
        Public Const BrokCode_Empty As String = "Brokerage Code cannot be empty"
        Public Const BrokName_Empty As String = "Brokerage Name cannot be empty"
        Public Const SubscInterval_Empty As String = "Subscription Interval cannot be empty"
        Public Const TurnSchType_Empty As String = "Turnover Scheme Type cannot be empty"
        Public Const TurnInterval_Empty As String = "Turnover Interval cannot be empty"
        Public Const SuccessPrefix As String = "99"
        Public Const WarningTag As String = "Warning"
    End Class
    ''' <summary>The names of the turnover brokerage record's fields in the list its save sends.</summary>
    Friend NotInheritable Class Par
        Public Const Firms As String = "Firms="
        Public Const TerminalId As String = "TerminalId="
        Public Const Cucat As String = "Mode="
        Public Const BrokCode As String = "BrokCode="
        Public Const BrokName As String = "BrokName="
        Public Const MinBrok As String = "MinBrok="
        Public Const BrokDefault As String = "IsDefault="
        Public Const FreeIntraDay As String = "FreeIntraDay="
        Public Const FreeDelivery As String = "FreeDelivery="
        Public Const SubscCharge As String = "SubscCharge="
        Public Const SubscInterval As String = "SubscInterval="
        Public Const TurnSchType As String = "TurnSchType="
        Public Const TurnInterval As String = "TurnInterval="
        Public Const SlabDetail As String = "Slabs="
        Public Const LogCucat As String = "LogMode="
        Public Const ConfirmedUser As String = "User="
        Public Const CrossBrokApply As String = "CrossBrokApply="
    End Class
    Friend Class clsJobBrokMaster
    End Class
    Friend Class clsObjectDisplay
    End Class
End Namespace

Class clsBLLLdmaster
End Class
Class ClsBLL
End Class
Class BrokSlabDetail
End Class
Class DisplayHelper
End Class
''' <summary>The slab grid checks of the delivery brokerage screen under its names: JobBrokGridValidation's.</summary>
Class clsSlabValidation
    Inherits JobBrokGridValidation
    Public Sub New(poForm As XtraForm, poGridView As GridView)
        MyBase.New(poForm, poGridView)
    End Sub
    Public Sub ClearEditModeVariables()
        CommonGridView_Operation()
    End Sub
    Public Function ValidateMaxLength(pbAllRows As Boolean, pcColEnd As String, pnMax As Double) As Boolean
        Return ValidateEndRs_Max(pbAllRows, pnMax, pcColEnd)
    End Function
    Public Function ValidateEndSlab(pcCaption As String, pcColStart As String, pcColEnd As String, pbAllRows As Boolean) As Boolean
        Return ValidateStartAndEnd(pcCaption & " must be more than the start amount.", pcColStart, pcColEnd, pbAllRows)
    End Function
    Public Function ValidatePercValueNegative(pbAllRows As Boolean, pbFocusCol As Boolean, pcColName As String, pcCaption As String) As Boolean
        Return ValidateOtherCols_VSquare(pbAllRows, pcColName, pcCaption, pbFocusCol)
    End Function
    Public Function ValidateMaxAndOtherColOnDownArrow(pbAllRows As Boolean, pcCaption As String, pcMessage As String, pcColStart As String, pcColEnd As String, pnMax As Double) As Boolean
        Return ValidateEndRs(pbAllRows, pcColEnd, pnMax) AndAlso ValidateStartAndEnd(pcMessage & " must be more than the start amount.", pcColStart, pcColEnd, pbAllRows)
    End Function
    Public Function mrRowEnter(poGridView As GridView, pcColEnd As String) As ValidateParameters
        Return FindMaxValueRow(poGridView, pcColEnd)
    End Function
End Class
''' <summary>The record checks of the delivery brokerage screen under its names: its minimum and maximum fields and firm list.</summary>
Class clsDelLnkFrm
    Inherits JobBrokGridValidation
    Private ReadOnly moScreen As Object
    Public Sub New(poForm As XtraForm, poGridView As GridView)
        MyBase.New(poForm, poGridView)
        moScreen = poForm
    End Sub
    Public Function ld_ValidateChildData(pbAllRows As Boolean, pcCaption As String, pnMax As Double) As Boolean
        Return ld_ValidateChildValue(pbAllRows, pnMax, pcCaption)
    End Function
    Public Function ld_ValidateChildValue(pbAllRows As Boolean, pnMax As Double, pcCaption As String) As Boolean
        Return Val(moScreen.dtxtMinBrok.Text) <= pnMax
    End Function
    Public Function ld_ValidateParentData(pcMaxCaption As String, pcMinCaption As String, pcCaption As String, pnMax As Double) As Boolean
        Return Val(moScreen.dtxtMaxOrderBrok.Text) = 0 OrElse Val(moScreen.dtxtMaxOrderBrok.Text) >= Val(moScreen.dtxtMinBrok.Text)
    End Function
    Public Function ld_checkStrValue(pbTrim As Boolean, pbNotEmpty As Boolean, pcCaption As String, pcName As String) As Boolean
        Return Not CStr(moScreen.GetFirmNumber()).Equals(String.Empty)
    End Function
    Public Sub setValueGridKeyDown(e As KeyEventArgs)
        If e.KeyCode = Keys.Delete Then RemoveRowFromGrid(e)
    End Sub
End Class
''' <summary>The normal brokerage screen's code check: its code column in the brokerage master.</summary>
Class PartFrmJobBrok
    Private ReadOnly moForm As Form
    Public Sub New(poForm As Form)
        moForm = poForm
    End Sub
    Public Function GetColumnName(pcPrefix As String, pcSuffix As String) As String
        Return pcPrefix & "BrokCode" & pcSuffix
    End Function
End Class

''' <summary>The slab checks of the normal brokerage screen under its names: JobBrokGridValidation's.</summary>
Class clsBrokerageBL
    Inherits JobBrokGridValidation
    Public Sub New(poForm As XtraForm, poGridView As GridView)
        MyBase.New(poForm, poGridView)
    End Sub
    Public Function CheckSlabWrongInput(pbAllRows As Boolean, pcColEnd As String, pbFocusCol As Boolean) As Boolean
        Return ValidateEndRs_Min(pbAllRows, pcColEnd, pbFocusCol)
    End Function
    Public Function CheckSlabWrongInput(pbAllRows As Boolean, pbFocusCol As Boolean, pcColName As String, pcCaption As String) As Boolean
        Return ValidateOtherCols_Brokerage(pbAllRows, pbFocusCol, pcColName, pcCaption)
    End Function
    Public Function CheckSlabWrongInput(pbAllRows As Boolean, pcColName As String, pcCaption As String, Optional pbFocusCol As Boolean = True) As Boolean
        Return ValidateOtherCols_VSquare(pbAllRows, pcColName, pcCaption, pbFocusCol)
    End Function
    Public Function CheckSlabWrongInput(pbAllRows As Boolean, pnMax As Double, pcColEnd As String) As Boolean
        Return ValidateEndRs_Max_OnSave(pbAllRows, pnMax, pcColEnd)
    End Function
    Public Function CheckSlabrangeWrongInput(pcMessage As String, pcColStart As String, pcColEnd As String, pbAllRows As Boolean) As Boolean
        Return ValidateStartAndEnd(pcMessage & " must be below the end amount.", pcColStart, pcColEnd, pbAllRows)
    End Function
    Public Function CheckSlabWrongInput_d2(pbAllRows As Boolean, pbFocusCol As Boolean) As Boolean
        Return ValidateOtherCols_VSquare(pbAllRows, "D2", "Delivery square-up brokerage", pbFocusCol)
    End Function
    Public Function CheckSlabWrongInput_OpenPos(pbAllRows As Boolean, pbFocusCol As Boolean) As Boolean
        Return ValidateOtherCols_VSquare(pbAllRows, "TOpen", "Open position brokerage", pbFocusCol)
    End Function
End Class

''' <summary>The normal brokerage screen's row check before the focus leaves a slab row.</summary>
Class clsGridValidation
    Inherits JobBrokGridValidation
    Public Sub New(poForm As XtraForm, poGridView As GridView)
        MyBase.New(poForm, poGridView)
    End Sub
    Public Sub VerifyBeforeGrdRowChanged(e As KeyEventArgs)
        If e.KeyCode = Keys.Down AndAlso Not ValidateEndRs_Min(False, "End", True) Then e.Handled = True
        If e.KeyCode = Keys.Delete Then RemoveRowFromGrid(e)
    End Sub
End Class

''' <summary>The current-row checks and the previous slab the normal brokerage screen adds a row after.</summary>
Class CommonFrmFunc
    Inherits JobBrokGridValidation
    Private ReadOnly moScreen As frmDisplayJobBrok
    Public Sub New(poForm As XtraForm, poGridView As GridView)
        MyBase.New(poForm, poGridView)
        moScreen = poForm
    End Sub
    Public Sub TxtFocus()
        moScreen.ctxtBrokCode.Focus()
    End Sub
    Public Function ValidateCurrentRow(pbAllRows As Boolean, pcA As String, pcB As String, pcC As String, pcD As String, pnMax As Double) As Boolean
        Return ValidateEndRs(pbAllRows, "End", pnMax)
    End Function
    Public Function FindPrevCol(poGridView As GridView, pcColName As String) As ValidateParameters
        Return FindMaxValueRow(poGridView, If(pcColName = String.Empty, "End", pcColName))
    End Function
End Class
''' <summary>The option brokerage screen's F2 search in its slab grid: the firm's scrips, as FirmExistence finds them.</summary>
Class SearchAssignHelper
    Inherits FirmExistence
    Private ReadOnly moGridView As GridView
    Public Sub New(poForm As Object, poGridView As GridView)
        MyBase.New(poForm)
        moGridView = poGridView
    End Sub
    Public Sub LookupSearch(e As KeyEventArgs)
        If e.KeyCode <> Keys.F2 OrElse moGridView.FocusedColumn Is Nothing Then Return
        ScripSearch(moGridView.FocusedColumn.FieldName, moGridView.FocusedColumn.FieldName, moGridView)
    End Sub
End Class

''' <summary>The option brokerage screen's slab checks and new rows under its names: JobBrokGridValidation's.</summary>
Class LdGridRowUpDownHelper
    Inherits JobBrokGridValidation
    Public Sub New(poForm As XtraForm, poGridView As GridView)
        MyBase.New(poForm, poGridView)
    End Sub
    Public Sub AddOptionRows()
        CommonGridView_Operation()
    End Sub
    Public Function ValidateLastRow(pbAllRows As Boolean, pcColEnd As String, pbFocusCol As Boolean) As Boolean
        Return ValidateEndRs_Min(pbAllRows, pcColEnd, pbFocusCol)
    End Function
    Public Function ValidateNumeric(pcCaption As String, pcColStart As String, pcColEnd As String, pbAllRows As Boolean) As Boolean
        Return ValidateStartAndEnd(pcCaption & ": the end amount must be more than the start amount.", pcColStart, pcColEnd, pbAllRows)
    End Function
    Public Function ValidateMaxValue(pbAllRows As Boolean, pnMax As Double, pcColEnd As String) As Boolean
        Return ValidateEndRs_Max_OnSave(pbAllRows, pnMax, pcColEnd)
    End Function
    Public Function CheckPercentage(pbAllRows As Boolean, pbFocusCol As Boolean, pcColName As String, pcCaption As String) As Boolean
        Return ValidateOtherCols_Brokerage(pbAllRows, pbFocusCol, pcColName, pcCaption)
    End Function
    Public Function ValidateForeignKeys(pbAllRows As Boolean, pcStartCaption As String, pcEndCaption As String, pcColStart As String, pcColEnd As String, pnMax As Double) As Boolean
        Return ValidateEndRs(False, pcColEnd, pnMax) AndAlso ValidateStartAndEnd(pcEndCaption & " must be more than " & pcStartCaption & ".", pcColStart, pcColEnd, False)
    End Function
    Public Function GetMyParam(poGridView As GridView, pcColEnd As String) As ValidateParameters
        Return FindMaxValueRow(poGridView, pcColEnd)
    End Function
End Class

''' <summary>The transaction service the option brokerage screen saves through (ExecTransaction with OPTIONBROKER_INSERT): the procedure of that name.</summary>
Class OptionBrokerageService
    Public Function ExecTransaction(pcCommand As String, parParams As ArrayList, pcSession As String, pcConnection As String, pcServer As String, pnMode As Integer) As String
        Return ExecNamedProcedure(pcCommand, parParams)
    End Function
End Class
Class clsOperationRole
End Class
''' <summary>The terminal brokerage screen's slab checks under its names: JobBrokGridValidation's.</summary>
Class Validator
    Inherits JobBrokGridValidation
    Public Sub New(poForm As XtraForm, poGridView As GridView)
        MyBase.New(poForm, poGridView)
    End Sub
    Public Function IsValidScripValueEdit(pbAllRows As Boolean, pcColName As String, pbFocusCol As Boolean) As Boolean
        Return ValidateOtherCols_VSquare(pbAllRows, pcColName, pcColName, pbFocusCol)
    End Function
    Public Function ValidateTextBoxLostFocus(pcCaption As String, pcMessage As String, pcColName As String, pbAllRows As Boolean) As Boolean
        Return ValidateEndRs_Min(pbAllRows, pcColName, True)
    End Function
    Public Function ValidateRange(pbAllRows As Boolean, pnMax As Double, pcColName As String) As Boolean
        Return ValidateEndRs_Max_OnSave(pbAllRows, pnMax, pcColName)
    End Function
    Public Function ValidateSpecialChars(pbAllRows As Boolean, pbFocusCol As Boolean, pnMessage As Integer, pcColName As String) As Boolean
        Return ValidateOtherCols_VSquare(pbAllRows, pcColName, pcColName, pbFocusCol)
    End Function
    Public Sub DevExpressGrGridKeyDown(e As KeyEventArgs)
        If e.KeyCode = Keys.Delete Then RemoveRowFromGrid(e)
    End Sub
End Class

''' <summary>The terminal brokerage screen's slab-row operations under its names: JobBrokGridValidation's.</summary>
Class LdApplicationHelpers
    Inherits JobBrokGridValidation
    Public Sub New(poForm As XtraForm, poGridView As GridView)
        MyBase.New(poForm, poGridView)
    End Sub
    Public Sub ClearGridForCopy()
        CommonGridView_Operation()
    End Sub
    Public Function ExitCellCheck(pbAllRows As Boolean, pcColName As String, pbFocusCol As Boolean) As Boolean
        Return ValidateOtherCols_VSquare(pbAllRows, pcColName, pcColName, pbFocusCol)
    End Function
    Public Sub EnterCellCheck(pbAllRows As Boolean, pbFocusCol As Boolean, pcColName As String, poNonEditColumns As Object)
        ValidateOtherCols_VSquare(pbAllRows, pcColName, pcColName, pbFocusCol)
    End Sub
    ''' <summary>On the last row a new slab row follows, starting just above the last row's end.</summary>
    Public Sub AddNewRowIfLastRow(poNonEditColumns As Object, pcColStart As String, pcColEnd As String, pbFocusCol As Boolean)
        If mGridview.FocusedRowHandle <> mGridview.RowCount - 1 Then Return
        Dim loTable As DataTable = TryCast(mGridview.DataSource, DataView)?.Table
        If loTable Is Nothing Then Return
        Dim loRow As DataRow = loTable.NewRow()
        loRow(pcColStart) = Val(mGridview.GetRowCellValue(mGridview.FocusedRowHandle, pcColEnd)) + 0.01
        loTable.Rows.Add(loRow)
    End Sub
    Public Function ValidateGridRecords(pbAllRows As Boolean, pcA As String, pcB As String, pcColStart As String, pcColEnd As String, pnMax As Double) As Boolean
        Return ValidateEndRs(pbAllRows, pcColEnd, pnMax)
    End Function
    Public Function GetCurrentRowValues(poGridView As GridView, poNonEditColumns As Object) As ValidateParameters
        Return FindMaxValueRow(poGridView, "BrokFirm")
    End Function
End Class

''' <summary>The service the terminal brokerage screen saves through (LdError with DisplayDesktopTerminalBrok): the procedure of that name.</summary>
Class TerminalBrokerageService
    Public Function Send(pcCommand As String, parInputs As ArrayList, pcDatabase As String, pcServers As String, pcServer As String, pnMode As Integer) As String
        Return ExecNamedProcedure(pcCommand, parInputs)
    End Function
End Class
Class clsLdTerminal
End Class
''' <summary>The slab checks of the turnover brokerage screen under its names: JobBrokGridValidation's.</summary>
Class GridValidator
    Inherits JobBrokGridValidation
    Public Sub New(poForm As XtraForm, poGridView As GridView)
        MyBase.New(poForm, poGridView)
    End Sub
    Public Function ValidateColumn(pbAllRows As Boolean, pcColEnd As String, pbFocusCol As Boolean) As Boolean
        Return ValidateEndRs_Min(pbAllRows, pcColEnd, pbFocusCol)
    End Function
    Public Function CompareColumns(pcMessage As String, pcColStart As String, pcColEnd As String, pbAllRows As Boolean) As Boolean
        Return ValidateStartAndEnd(pcMessage, pcColStart, pcColEnd, pbAllRows)
    End Function
    Public Function ValidateColumnValue(pbAllRows As Boolean, pcColName As String, pcMessage As String, pbFocusCol As Boolean) As Boolean
        Return ValidateOtherCols_VSquare(pbAllRows, pcColName, pcMessage, pbFocusCol)
    End Function
    Public Function ValidateColumnLimit(pbAllRows As Boolean, pnMax As Double, pcColEnd As String) As Boolean
        Return ValidateEndRs_Max_OnSave(pbAllRows, pnMax, pcColEnd)
    End Function
End Class

''' <summary>The turnover slab grid's add-row checks and the focused slab a new row follows.</summary>
Class CommonGridOperation
    Inherits JobBrokGridValidation
    Public Sub New(poForm As XtraForm, poGridView As GridView)
        MyBase.New(poForm, poGridView)
    End Sub
    Public Sub SearchCtrlInvoking()
        CommonGridView_Operation()
    End Sub
    Public Function ValidateBeforeAddOperation(pbAllRows As Boolean, pcA As String, pcB As String, pcC As String, pcColEnd As String, pnMax As Double) As Boolean
        Return ValidateEndRs(False, pcColEnd, pnMax)
    End Function
    Public Function GetParameterStruct(poGridView As GridView, pcColEnd As String) As ValidateParameters
        Return FindMaxValueRow(poGridView, pcColEnd)
    End Function
End Class

''' <summary>The turnover screen's access check of a grid cell and the move to the next cell.</summary>
Class clsFirmDetsBL
    Private ReadOnly moGridView As GridView
    Public Sub New(poForm As Form, poGridView As GridView)
        moGridView = poGridView
    End Sub
    Public ReadOnly Property ActiveGridView As GridView
        Get
            Return moGridView
        End Get
    End Property
    Public ReadOnly Property FocusedRowArgs As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs
        Get
            Return New DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs(Nothing, moGridView.FocusedRowHandle, moGridView.FocusedColumn, Nothing)
        End Get
    End Property
    ''' <summary>Every user of this program may edit each cell of the slab grid.</summary>
    Public Function ValidateAccess(pbState As Boolean, pcControl As String, pcRight As String, pbShow As Boolean) As Boolean
        Return True
    End Function
    Public Sub ShowAccessDeniedMessage(pcTabPage As String, pnRowHandle As Integer, poColumn As DevExpress.XtraGrid.Columns.GridColumn, pbState As Boolean)
        XtraMessageBox.Show("No access to " & pcTabPage)
    End Sub
    Public Sub gfsubGotoNext(e As KeyEventArgs)
        If e.KeyCode <> Keys.Enter OrElse moGridView.FocusedColumn Is Nothing Then Return
        Dim lnNext As Integer = moGridView.FocusedColumn.VisibleIndex + 1
        Dim loNext = moGridView.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().FirstOrDefault(Function(c) c.VisibleIndex = lnNext)
        If loNext IsNot Nothing Then moGridView.FocusedColumn = loNext
    End Sub
End Class

''' <summary>The data manager the turnover brokerage screen saves its slabs through (InitiateCommand with CALL SP_SET_CM_TURNOVERSLAB_TEMP(...)): the procedure it calls.</summary>
Class TurnoverDataManager
    Public Function InitiateCommand(pcCommand As String, parParams As ArrayList, pcUser As String, pcPrefix As String, pcDatabase As String, pnMode As Long) As String
        Return ExecNamedProcedure(pcCommand.Split("("c)(0).Replace("CALL ", ""), parParams)
    End Function
End Class
Class OperationRoleController
End Class
''' <summary>The extra charge screen's operations: the table its code check looks in.</summary>
Class CcmOp
    Private ReadOnly moForm As Form
    Public Sub New(poForm As Form)
        moForm = poForm
    End Sub
    Public Function getTbl_Name(pcPrefix As String, pcSuffix As String) As String
        Return pcPrefix & "tblldextracharge" & pcSuffix
    End Function
End Class
''' <summary>
''' The slab grid checks of the delivery device brokerage screen, under the names it calls them:
''' JobBrokGridValidation's.
''' </summary>
Class ZensaTroFormType
    Inherits JobBrokGridValidation
    Public Sub New(poForm As XtraForm, poGridView As GridView)
        MyBase.New(poForm, poGridView)
    End Sub
    Public Sub CommonAfterOperation()
        CommonGridView_Operation()
    End Sub
    Public Function ValidateKeyPressForNullAndRange_Grid(pbAllRows As Boolean, pcColEnd As String, pnMax As Double) As Boolean
        Return ValidateEndRs(pbAllRows, pcColEnd, pnMax)
    End Function
    Public Function ValidateKeyPressForNullAndRange_Grid(pbAllRows As Boolean, pbFocusCol As Boolean, pcColName As String, pcCaption As String) As Boolean
        Return ValidateOtherCols_Brokerage(pbAllRows, pbFocusCol, pcColName, pcCaption)
    End Function
    Public Function ValidateKeyPressForNullAndRange_Grid(pbAllRows As Boolean, pcColRate As String, pcColRateCaption As String, pcColStart As String, pcColEnd As String, pnMax As Double) As Boolean
        Return ValidateEndRs(pbAllRows, pcColEnd, pnMax) AndAlso ValidateStartAndEnd("End amount must be more than the start amount.", pcColStart, pcColEnd, pbAllRows) AndAlso
               ValidateOtherCols_Brokerage(pbAllRows, True, pcColRate, pcColRateCaption)
    End Function
    Public Function ValidateEndVal(pcMessage As String, pcColStart As String, pcColEnd As String, pbAllRows As Boolean) As Boolean
        Return ValidateStartAndEnd(pcMessage, pcColStart, pcColEnd, pbAllRows)
    End Function
    Public Function ValidateNewRowOfGrid(poGridView As GridView, pcColEnd As String) As ValidateParameters
        Return FindMaxValueRow(poGridView, pcColEnd)
    End Function
End Class

''' <summary>The brokerage-schema service the normal brokerage screen saves through (ExecuteSchema with ATG_CMBrokerage): the procedure of that name.</summary>
Class BrokerageSchemaClient
    Public Function ExecuteSchema(pcSchema As String, parFields As ArrayList, pcCurrency As String, pcService As String, pcConnection As String, pnMode As Integer) As SchemaResult
        Return New SchemaResult(ExecNamedProcedure(pcSchema, parFields))
    End Function
End Class

''' <summary>
''' A reply of the brokerage-schema service: its status and messages. The screen takes it as its text (Split, a String
''' field) by late binding, which Mono's VB runtime does for an IConvertible, not by a CType operator.
''' </summary>
Class SchemaResult
    Implements IConvertible
    Private ReadOnly mcText As String
    Public Sub New(pcText As String)
        mcText = pcText
    End Sub
    Public Function GetValue(pnStart As Integer, pnLength As Integer) As String
        Return mcText.Substring(pnStart, pnLength)
    End Function
    Public Function GetValue(pnPart As Integer) As Object
        Return If(pnPart = 0, CObj(Not mcText.StartsWith("99")), CObj(New String() {mcText}))
    End Function
    Public Overrides Function ToString() As String
        Return mcText
    End Function
    Private ReadOnly Property Text As IConvertible
        Get
            Return mcText
        End Get
    End Property
    Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
        Return TypeCode.String
    End Function
    Public Overloads Function ToString(poProvider As IFormatProvider) As String Implements IConvertible.ToString
        Return mcText
    End Function
    Private Function ToBoolean(poProvider As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
        Return Text.ToBoolean(poProvider)
    End Function
    Private Function ToChar(poProvider As IFormatProvider) As Char Implements IConvertible.ToChar
        Return Text.ToChar(poProvider)
    End Function
    Private Function ToSByte(poProvider As IFormatProvider) As SByte Implements IConvertible.ToSByte
        Return Text.ToSByte(poProvider)
    End Function
    Private Function ToByte(poProvider As IFormatProvider) As Byte Implements IConvertible.ToByte
        Return Text.ToByte(poProvider)
    End Function
    Private Function ToInt16(poProvider As IFormatProvider) As Short Implements IConvertible.ToInt16
        Return Text.ToInt16(poProvider)
    End Function
    Private Function ToUInt16(poProvider As IFormatProvider) As UShort Implements IConvertible.ToUInt16
        Return Text.ToUInt16(poProvider)
    End Function
    Private Function ToInt32(poProvider As IFormatProvider) As Integer Implements IConvertible.ToInt32
        Return Text.ToInt32(poProvider)
    End Function
    Private Function ToUInt32(poProvider As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
        Return Text.ToUInt32(poProvider)
    End Function
    Private Function ToInt64(poProvider As IFormatProvider) As Long Implements IConvertible.ToInt64
        Return Text.ToInt64(poProvider)
    End Function
    Private Function ToUInt64(poProvider As IFormatProvider) As ULong Implements IConvertible.ToUInt64
        Return Text.ToUInt64(poProvider)
    End Function
    Private Function ToSingle(poProvider As IFormatProvider) As Single Implements IConvertible.ToSingle
        Return Text.ToSingle(poProvider)
    End Function
    Private Function ToDouble(poProvider As IFormatProvider) As Double Implements IConvertible.ToDouble
        Return Text.ToDouble(poProvider)
    End Function
    Private Function ToDecimal(poProvider As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
        Return Text.ToDecimal(poProvider)
    End Function
    Private Function ToDateTime(poProvider As IFormatProvider) As Date Implements IConvertible.ToDateTime
        Return Text.ToDateTime(poProvider)
    End Function
    Private Function ToType(poType As Type, poProvider As IFormatProvider) As Object Implements IConvertible.ToType
        Return Text.ToType(poType, poProvider)
    End Function
End Class

''' <summary>The normal device brokerage screen's slab grid operations: locking it after an operation.</summary>
Class LDCommon
    Inherits JobBrokGridValidation
    Public Sub New(poForm As XtraForm, poGridView As GridView)
        MyBase.New(poForm, poGridView)
    End Sub
    Public Sub ToggleControls()
        CommonGridView_Operation()
    End Sub
End Class

''' <summary>The normal device brokerage screen's code check: its code column in the brokerage master.</summary>
Class LdPeriodMapping
    Public Sub New(poForm As Form)
    End Sub
    Public Function GetPropertyValue(pcPrefix As String, pcSuffix As String) As String
        Return pcPrefix & "BrokCode" & pcSuffix
    End Function
End Class

''' <summary>
''' The gateway the normal device brokerage screen sends its record through (SendParamtoGateService with
''' DefineBroker: the procedure of that name) and reads its device list by (PureIpMessageTransmitter: the query).
''' </summary>
Class DeviceGatewayClient
    Public Function SendParamtoGateService(pcCommand As String, parParams As ArrayList, pcAddress As String, pnPort As Integer, pcWeb As String, pnMode As Long) As String
        Return ExecNamedProcedure(pcCommand, parParams)
    End Function
    Public Function PureIpMessageTransmitter(pcMessage As String, pcAddress As String, pnPort As Integer, pcWeb As String, ByRef pcError As String, pbAsync As Boolean) As DataTable
        Return LD_DataTable(pcMessage, gcUserId, gcUserPass, gcDataString(0), pcError)
    End Function
End Class

Class frmPopupDeviationBrok
End Class
Class LdamUtilityEntryFifo
End Class

Option Strict Off
Option Compare Text

Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors

' The names the CDSL and NSDL company masters (FrmCDSLCompany, FrmNSDLCompany) call and no file declares: their
' pieces come from other programs, whose globals, messages and set-up routines are written here from their
' callers, each handing on to this program's own calls (GetDataTable, CatchOperations, ShowMessageBox,
' ClsControlInfo, the builders of TORVEDOR). The company lists and records come from TORVEDOR's builders and the
' NSDL company tables that the screens name; where a builder's SQL is the hidden string table's, the list is empty.

''' <summary>The CDSL company master's help texts and F1 topics are set by the program's control-info reader.</summary>
Public NotInheritable Class ApplyNextFocus
    Private ReadOnly moForm As FrmCore
    Public Sub New(ByVal poForm As FrmCore)
        moForm = poForm
    End Sub
    Public Sub ApplyNextFocusHelppro(Of TText, THelp)(ByVal poForm As Object)
        moForm.moClsControlInfo.SetControlInfo(Of TText, THelp)(poForm)
    End Sub
End Class

''' <summary>The CDSL company table over the CDSL link (its code check adds the link's name) and its record query (TORVEDOR's getCDSLCompany).</summary>
Public NotInheritable Class clsCDSLCompany
    Public Const TABLENAME As String = "cdsl_company@"
    Public Const NSDLTABLENAME As String = "company_nsdl@"
    Public Const CDSLTABLEJOIN As String = ""
    Public Shared Function getCDSLCompany(ByVal pcTable As String, ByVal pnSelection As Integer, ByVal pcDpId As Object, ByVal pcConnection As String) As String
        Return New TORVEDOR.clsCDSLMasterdetails().getCDSLCompany(New TORVEDOR.clsconnection(), pnSelection, CStr(pcDpId), "0")
    End Function
End Class

''' <summary>The record queries of getCDSLCompany: the list, one record, the search list.</summary>
Public Enum CDSLCompanyEnum
    FillDcDesc = 1
    Display = 2
    DocNo = 3
End Enum

''' <summary>The search window's captions.</summary>
Public NotInheritable Class ButtonTag
    Public Const Search As String = "Search"
    Public Const Code As String = "Code"
    Public Const Desc As String = "Description"
End Class

Public Module CompanyMastersGlobals
    Public Const TAB_NAME_STARTER As String = " : "
    Public Const SUCCESS_STRING As String = "Record Saved Successfully"
    Public Const E_MAIL As String = "Invalid E-Mail Id"
    Public Const PAN_NO_INVALID As String = "Invalid PAN No"
    Public Const LBL_Company_IdRqd As String = "Company Id can not be left blank"
    Public Const LBL_Company_NameRqd As String = "Company Name can not be left blank"
    Public Const LBL_Address1Rqd As String = "Address 1 can not be left blank"
    Public Const LBL_City_Rqd As String = "City can not be left blank"
    Public Const LBL_PINCODE_Rqd As String = "Pincode can not be left blank"
    Public Const LBL_State_Rqd As String = "State can not be left blank"
    Public Const LBL_PAN_Rqd As String = "PAN No can not be left blank"
    Public Const vcCommadelemeter As String = ","
    Public Const ccmMaster As String = ""

    ''' <summary>The main menu window under the other programs' names.</summary>
    Public ReadOnly Property Autopilot As frmMenu
        Get
            Return My.Forms.frmMenu
        End Get
    End Property

    ''' <summary>A column's value, or T's default where the column is null.</summary>
    Public Function GetDbValue(Of T)(ByVal poValue As Object) As T
        If poValue Is Nothing OrElse IsDBNull(poValue) Then Return Nothing
        Return CType(poValue, T)
    End Function

    Public Function ExecuteQuery(ByVal pcSql As String, ByVal pcConnection As String) As DataTable
        Return GetDataTable(pcSql)
    End Function

    Public Sub ExceptionError(ByVal ex As Exception, ByVal poForm As Object)
        CatchOperations(ex, poForm)
    End Sub

    Public Function MessageBoxShow(ByVal pcMsg As String, ByVal pcCaption As String, ByVal poButtons As MessageBoxButtons, ByVal poIcon As MessageBoxIcon, ByVal poForm As XtraForm) As DialogResult
        Return ShowMessageBox(pcMsg, pcCaption, poButtons, poIcon, poForm)
    End Function

    Public Function MessageShow(ByVal pcMsg As String, ByVal pcCaption As String, ByVal poButtons As MessageBoxButtons, ByVal poIcon As MessageBoxIcon, ByVal poForm As XtraForm) As DialogResult
        Return ShowMessageBox(pcMsg, pcCaption, poButtons, poIcon, poForm)
    End Function

    ''' <summary>An e-mail id is optional; one that is typed has a name, an @ and a domain.</summary>
    Public Function EMailValidation(ByVal pcEmail As String) As Boolean
        Return pcEmail.Trim() = "" OrElse Regex.IsMatch(pcEmail.Trim(), "^[^@\s]+@[^@\s]+\.[^@\s]+$")
    End Function
End Module

Partial Module generalmodule
    Public Function Errormessage(ByVal ex As Exception, ByVal poForm As Object) As String
        CatchOperations(ex, poForm)
        Return ex.Message
    End Function
End Module

Partial Public Class CcmKeyEventArgs
    Public ReadOnly Property lnClearFlag As Boolean
        Get
            Return mbClearYes
        End Get
    End Property
    Public ReadOnly Property ESPressed As Boolean
        Get
            Return mbClearYes
        End Get
    End Property
End Class

Partial Public Class FrmCDSLCompany
    Private mnStateControlNo As Integer
    ' The record's key in the list and in the company table, and its mode and state control columns.
    Private Const mCsPrimkey As String = "DP_Id"
    Private Const pcGridColdpComp As String = "DP_Id"
    Private Const mCSMASTERCODE As String = "DP_Id"
    Private Const mCSMASTERLEVEL As String = "State"
    Private Const mCSMASTERTABLE As String = "cdsl_company"
    Private Const sCDSLCompTable As String = clsCDSLCompany.TABLENAME
    ' The builders' last argument (gcksinsql): "0", as the other screens give it (gstrNCFL).
    Private Const CcmOpMode As String = "0"
    Private ReadOnly pcDbConnection As New TORVEDOR.clsconnection()

    ' Both constructors call the screen's set-up under this name; FrmCDSLCompany.2.vb holds it as FormIni, and the
    ' builder it reads through is the one FrmCDSLCompany.vb makes.
    Private Sub InitializeForm()
        lobjCDSLMasterDetails = ObjClsCDSLMasterdetail
        FormIni()
    End Sub

    Private ReadOnly Property mCcmApplyNextFocus As ApplyNextFocus
        Get
            Return New ApplyNextFocus(Me)
        End Get
    End Property

    ' Save checks the mandatory fields (moveFirstToDetail) and writes the record (GetInsertStatement).
    Private Overloads Function CheckForNull() As Boolean
        Return moveFirstToDetail()
    End Function

    Private Function mcSaveOne(ByRef pcRetStr As String) As Boolean
        Return GetInsertStatement(pcRetStr)
    End Function

    ' Shift+Tab from the SEBI number goes back to the state box of the first tab.
    Private Sub SetFocusOnPreviousTab()
        If moLocCombo.TxtEditState IsNot Nothing Then moLocCombo.TxtEditState.Focus()
    End Sub

    Private Sub pcChangeCurrentDp()
        FormIni()
    End Sub

    Private ReadOnly Property gsLoginUser As String()
        Get
            Return {gcUserId}
        End Get
    End Property
    Private ReadOnly Property goCcmConnection As String
        Get
            Return gcDataString(0)
        End Get
    End Property
    Private ReadOnly goCcmTransaction As Object = Nothing
    Private ReadOnly objInsertCommand As New InsertCommand
End Class

''' <summary>
''' The CDSL company master's save (the other program's insert command): each field comes as its column's name
''' followed by its value, the first as the key column, and "[level]_cucat[mode]" as the screen's mode (I add, U edit,
''' D delete). The fields go to ZENSATRO.SP_INSERTCOMMAND, which writes the record to the table; its answer is "99"
''' and the message, or the error.
''' </summary>
Public NotInheritable Class InsertCommand
    Public Function perform_InsertCommand_Recordset(ByVal pcTable As String, ByVal paFields As ArrayList, ByVal poConnection As Object,
                                                    ByVal poTransaction As Object, ByVal pcUser As String, ByVal pnOption As Integer) As String
        Dim loParams As New ArrayList From {"oresult¥O¥C¥", "ictable¥I¥C¥" & pcTable, "icfields¥I¥C¥" & String.Join(vbLf, paFields.Cast(Of String)())}
        Return CStr(LD_ExecProcedure("ZENSATRO.SP_INSERTCOMMAND", loParams, pcUser, gcUserPass, gcDataString(0), pnOption))
    End Function
End Class

Partial Public Class FrmNSDLCompany
    Private mNewValue As Object
    Private gcRandomNo1 As Single
    ' This program reads its data through the Oracle stand-in, never an MSSQL server.
    Private ReadOnly gcServerType As String = ""
    Private mcCodeValue As String
    Private Const NSDL_COMPANY_VIEW_RIGHTS As String = ""
    Private Const NSDL_COMPANY_ADD_RIGHTS As String = ""
    Private Const NSDL_COMPANY_EDIT_RIGHTS As String = ""

    ' The constructors call the screen's set-up under this name; frmNSDLCompany.2.vb holds it as FormInitialization.
    Private Sub InitForm()
        FormInitialization()
    End Sub
    Private Sub ChangeDp()
        FormInitialization()
    End Sub

    Private ReadOnly Property moLdcommFunc As LDcommonFunctions
        Get
            Return mnuBarAutomate.moLdcommFunc
        End Get
    End Property

    ' The mandatory-field checks name the captions of the company's boxes.
    Private ReadOnly Property layitemDpId As DevExpress.XtraLayout.SimpleLabelItem
        Get
            Return lblCode
        End Get
    End Property
    Private ReadOnly Property layitemCompName As DevExpress.XtraLayout.SimpleLabelItem
        Get
            Return lblName
        End Get
    End Property
    Private ReadOnly Property layitemAdd1 As DevExpress.XtraLayout.SimpleLabelItem
        Get
            Return lbladdress
        End Get
    End Property
    Private ReadOnly Property layitemPincode As DevExpress.XtraLayout.SimpleLabelItem
        Get
            Return lblPincode
        End Get
    End Property
    Private ReadOnly Property layitemPan As DevExpress.XtraLayout.SimpleLabelItem
        Get
            Return SimpleLabelItem2
        End Get
    End Property

    ''' <summary>An empty box shows its caption's message beside it.</summary>
    Private Function CheckTextEmpty(ByVal poControl As BaseEdit, ByVal pcCaption As String) As Boolean
        If poControl.Text.Trim() = "" Then
            moCcmTooltip.ShowToolTip(poControl, pcCaption.Trim() & " can not be left blank", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function

    ' Save checks the record with the data-source check (ValidateDataSources).
    Private Function CommonSave(ByRef pcRetString As String) As Boolean
        Return ValidateDataSources(pcRetString)
    End Function

    ' Tab from the state box goes to the SEBI number of the second tab; Shift+Tab from it comes back.
    Private Sub cmbMemSyncPnlPreviewKeyDown()
        ctxtSebiNo.Focus()
    End Sub
    Private Sub CombopaymodePreviewKeyDown()
        If moLocCombo.TxtEditState IsNot Nothing Then moLocCombo.TxtEditState.Focus()
    End Sub

    Private Sub SetAllowedDates(Of TText, THelp)(ByVal poForm As Object)
        moClsControlInfo.SetControlInfo(Of TText, THelp)(poForm)
    End Sub
End Class

''' <summary>The NSDL company master's mode in which a new code is keyed (mCucat while adding).</summary>
Public NotInheritable Class AutoCreate
    Public Const TrueConstant As String = "I"
End Class

Partial Public Class FrmNSDLCompany
    ' The schema prefix of the NSDL company tables: they are this database's own.
    Private ReadOnly gcDataBase As String = ""
End Class

Partial Public Class UCMenuBar
    ''' <summary>The NSDL company master's menu item.</summary>
    Public ReadOnly Property mnunsdlcomp As DevExpress.XtraBars.BarButtonItem
        Get
            Return My.Forms.frmMenu.mnunsdlcomp
        End Get
    End Property
End Class

''' <summary>The other program's record helpers that the NSDL company master calls on the menu bar's functions.</summary>
Partial Public Class LDcommonFunctions
    ' This program reads its data as the HO or through the service, never as the other program's "CLIENT" server.
    Public ReadOnly Property ClientSvr_Type As String = ""
    Public Property Rnd_No As Single
    Public ReadOnly Property gcLoginUser As String
        Get
            Return gcUserId
        End Get
    End Property
    Public ReadOnly Property gcDBLinkName As String = ""
    Public ReadOnly Property gaCompanyCode As String()
        Get
            Return {gcCompanyCode}
        End Get
    End Property
    Public Function mGetDatatable(ByVal pcSql As String, ByVal pcServerType As String) As DataTable
        Return GetDataTable(pcSql)
    End Function
    Public Function LD_ClientSecurity(Of T)(ByVal poValue As Object) As T
        Return GetDbValue(Of T)(poValue)
    End Function
    Public Sub CcmException(ByVal ex As Exception, ByVal poForm As Object)
        CatchOperations(ex, poForm)
    End Sub
    Public Function ShowMessage(ByVal pcMsg As String, ByVal pcCaption As String, ByVal poButtons As MessageBoxButtons, ByVal poIcon As MessageBoxIcon, ByVal poForm As XtraForm) As DialogResult
        Return ShowMessageBox(pcMsg, pcCaption, poButtons, poIcon, poForm)
    End Function
End Class

Partial Module generalmodule
    ''' <summary>
    ''' The other program's check and save of a screen's record on its server: the record's fields go, as "name =
    ''' value" lines after its key column, to the database procedure named after the screen (ZENSATRO.SP_[screen]),
    ''' whose answer comes back.
    ''' </summary>
    Public Function LD_CheckDataSources(ByVal pcFormName As String, ByVal paFields As ArrayList, ByVal pcUser As String,
                                        ByVal pcDBLink As String, ByVal pcCompanyCode As String, ByVal pnCalledFrom As Long) As Object
        Dim loParams As New ArrayList From {"oresult¥O¥C¥", "icfields¥I¥C¥" & String.Join(vbLf, paFields.Cast(Of String)())}
        Return LD_ExecProcedure("ZENSATRO.SP_" & pcFormName, loParams, pcUser, gcUserPass, gcDataString(0), pnCalledFrom)
    End Function
End Module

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

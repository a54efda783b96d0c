' Names that the PCR screen (FrmDalvezoPCR) and its request controls call and no file holds, each in its smallest
' working form: the screen's Load, toolbar and client search (no piece of this program held them), the request keys the
' other program's pieces held, and that program's query settings, helpers and constants, which hand on to this program's.
''' <summary>The name and signature change request of the PCR screen (FrmDalvezoPCR), which no file held: the fields its
''' file builders read and its flags load, as the other request structures keep theirs.</summary>
Public Class NameSignRequest
    Inherits RequestStructBase
    Public Property NameChanged As String = "N"
    Public Property SignChanged As String = "N"
    Public Property FirstHolderNameChanged As String = "N"
    Public Property SecondHolderNameChanged As String = "N"
    Public Property ThirdHolderNameChanged As String = "N"
    Public Property FirstName1Holder As String
    Public Property MiddleName1Holder As String
    Public Property LastName1Holder As String
    Public Property FirstName2Holder As String
    Public Property MiddleName2Holder As String
    Public Property LastName2Holder As String
    Public Property FirstName3Holder As String
    Public Property MiddleName3Holder As String
    Public Property LastName3Holder As String
    Public Property Delinkingflag As String = "N"
    Public Property DelinkRemark As String = ""
    Public Property Sign As Image
End Class

''' <summary>The name and signature change request's page, which no file held: the request module with no fields of its
''' own (its layout was in no file).</summary>
Public Class UCNameRequest
    Inherits UCRequestModuleBase
    Implements IDataOperations
    Public Function LoadRequestData() As Boolean Implements IDataOperations.LoadRequestData
        Return True
    End Function
    Public Function GetDisplayQuery(Optional ByVal queryType As Integer = -1) As String Implements IDataOperations.GetDisplayQuery
        Return Nothing
    End Function
    Public Function ValidForSave() As Boolean Implements IDataOperations.ValidForSave
        Return True
    End Function
    Public Function GetDocumentImageQuery() As String Implements IDataOperations.GetDocumentImageQuery
        Return GetDocImgQueryCommon("13,15,23")
    End Function
End Class

Partial Public Class FrmDalvezoPCR
    ' The keys of the request shown, joined from the other program's pieces that held them (.5.vb, .10.vb, .12.vb,
    ' .vb and the nominee flags of .designer.vb); the request controls read them through the class.
    Public Shared CurrentClientCode As String
    Public Shared CurrentCommonClientNumber As Integer
    Public Shared CurrentFirmNumber As String
    Public Shared CurrentTransNumber As Integer
    Public Shared CurrentBranchCode As String
    Public Shared CurrentFormCode As String
    Public Shared CurrentFormType As String
    Public Shared CurrentLdCodeNo As String
    Public Shared CurrentAccountType As Integer
    Public Shared CurrentPCRRequestNo As String
    Public Shared CurrentStatus As String
    Public CNOMINEEFLAG As Char
    Public CDPNOMINEEFLAG As Char

    ''' <summary>The request statuses this screen lists (the IN list its queries end with): every status but
    ''' discarded, unless a caller set its own.</summary>
    Friend ReadOnly Property CheckForCurrentStatus As String
        Get
            If String.IsNullOrEmpty(_CheckForCurrentStatus) Then Return "('A','S','R','D','U','V','E','T','C','F')"
            Return _CheckForCurrentStatus
        End Get
    End Property

    Private Sub FrmDalvezoPCR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim loToolbar As New ArrayList
            loToolbar.Add("&Edit" & "$2")
            loToolbar.Add("&Save" & "$3")
            loToolbar.Add("&Browse" & "$6")
            loToolbar.Add("&Find" & "$7")
            loToolbar.Add("E&xit" & "$13")
            moldToolBar = New LDToolBar
            moldToolBar.LD_ToolBar(Me, brMainMenu, Bar1, loToolbar)
            OpenRequestTab = New List(Of Integer)
            ListProfButtons = New List(Of DevExpress.XtraEditors.SimpleButton)
            RequestCache = New ProfileRequestDict(Me)
            moCcmValidation = New clsValidate
            moCcmTooltip = New CCMToolTipCtrl
            FileSeparator = "|"
            OnLoad()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Select Case e.Item.Name
            Case "Edit" : frmSubEdit()
            Case "Save" : frmSubSave()
            Case "Browse" : frmSubBrowse()
            Case "Find" : frmSubFind()
            Case "Exit" : frmSubExit()
        End Select
    End Sub

    ''' <summary>Clears the screen for the next client: no request, no open request pages, the toolbar as it opens.</summary>
    Public Overloads Sub OnLoad()
        CurrentCommonClientNumber = -1
        CurrentClientCode = String.Empty
        CurrentLdCodeNo = String.Empty
        CurrentFirmNumber = String.Empty
        CurrentTransNumber = -1
        CurrentBranchCode = String.Empty
        CurrentAccountType = 0
        CurrentPCRRequestNo = String.Empty
        CurrentStatus = String.Empty
        CurrentFormCode = String.Empty
        CurrentFormType = String.Empty
        SelectedClientStatus = String.Empty
        butEditClientCode.Text = String.Empty
        ctxtClName.Text = String.Empty
        butEditBranchCode.Text = String.Empty
        ctxtBranchName.Text = String.Empty
        ctxtformnumber.Text = String.Empty
        ctxtFormType.Text = String.Empty
        butconfirm.Enabled = False
        tabCtrlProfile.TabPages.Clear()
        If OpenRequestTab IsNot Nothing Then OpenRequestTab.Clear()
        OpModeChanged(OperationMode.NonEdit)
    End Sub

    ''' <summary>Shows the request of a client (its code, firm and transaction number narrow it) with GetClientQuery's
    ''' default shape; False when none is found.</summary>
    Public Function SearchClientCode(pClientCode As String, Optional ByVal showMsg As Boolean = False, Optional pFirmNumber As String = Nothing, Optional pbClearCurrentAdvRequest As Boolean = False, Optional pcTransNo As String = Nothing, Optional pcRequestStatusType As String = Nothing, Optional ByVal CurrentAdvRequestTypenew As Object = Nothing, Optional pbcallfromDirectTransfer As Boolean = False) As Boolean
        Try
            If pbcallfromDirectTransfer Then
                navgrpProfileReq.Visible = False
                navgrpRequestStages.Visible = False
            End If
            Dim ldtRequest As DataTable = GetDataTable(GetClientQuery(pClientCode, pFirmNumber, -1, Nothing, pcTransNo) & " order by cldetail.ntrannumber desc")
            If ldtRequest Is Nothing OrElse ldtRequest.Rows.Count = 0 Then
                If showMsg Then ZensatroShowMessage("No Profile Change Request found for this client.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
            Dim loRow As DataRow = ldtRequest.Rows(0)
            CurrentCommonClientNumber = CInt(loRow("CommonClientNumber"))
            CurrentClientCode = loRow("ClientCode").ToString.Trim
            CurrentFirmNumber = loRow("FirmNumber").ToString.Trim
            CurrentTransNumber = CInt(loRow("TransNumber"))
            CurrentBranchCode = loRow("BranchCode").ToString.Trim
            CurrentAccountType = CInt(If(IsDBNull(loRow("AccountTypeNo")), 0, loRow("AccountTypeNo")))
            CurrentPCRRequestNo = loRow("PCRRequestNo").ToString.Trim
            CurrentLdCodeNo = loRow("LdCodeNo").ToString.Trim
            CurrentFormCode = loRow("FormNumber").ToString.Trim
            CurrentFormType = loRow("FormType").ToString.Trim
            CurrentStatus = loRow("Status").ToString.Trim
            SelectedClientStatus = If(pcRequestStatusType, CurrentStatus)
            butEditClientCode.Text = CurrentClientCode
            ctxtClName.Text = loRow("ClientName").ToString.Trim
            butEditBranchCode.Text = CurrentBranchCode
            ctxtBranchName.Text = loRow("BranchName").ToString.Trim
            ctxtformnumber.Text = CurrentFormCode
            ctxtFormType.Text = CurrentFormType
            ' A shown request's call can be confirmed, as the other program's stage links allow for a valid client (.5.vb).
            butconfirm.Enabled = True
            For Each loPage As DevExpress.XtraTab.XtraTabPage In tabCtrlProfile.TabPages
                TryCast(loPage.Controls(0), IDataOperations).LoadRequestData()
            Next
            Return True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
        Return False
    End Function

    ''' <summary>True once a client's request is shown; else, when asked, says so.</summary>
    Private Function CheckClientSelected(Optional ByVal pbShowMsg As Boolean = False) As Boolean
        If CurrentCommonClientNumber > 0 Then Return True
        If pbShowMsg Then ZensatroShowMessage("Please select a client first.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        Return False
    End Function

    ''' <summary>Hands the screen's mode to the request pages, as the toolbar's Edit and Save change it.</summary>
    Private Sub OpModeChanged(ByVal pMode As OperationMode)
        For Each loPage As DevExpress.XtraTab.XtraTabPage In tabCtrlProfile.TabPages
            CType(loPage.Controls(0), UCRequestModuleBase).RaiseChangeOpModeEvent(pMode)
        Next
        UCRequestModuleBase.CurrentOperationMode = pMode
    End Sub
End Class

''' <summary>The separators and type letters of a procedure parameter ("name¥direction¥type¥value"), as
''' LD_ExecProcedure splits them.</summary>
Friend Module PcrProcedureParameters
    Friend Const DD As String = "¥"
    Friend Const DC As String = "C"
    Friend Const DN As String = "N"
End Module

Partial Public Class FrmDalvezoPCR
    ''' <summary>The form and document pages of a request's images, which no designer piece places.</summary>
    Private WithEvents tabCtrl_DOCForm As New DevExpress.XtraTab.XtraTabControl
End Class

''' <summary>The request types by the names the request dictionary gives them (ProfileRequestType's values).</summary>
Friend NotInheritable Class RequestType
    Friend Const NameSignChange As Integer = ProfileRequestType.NameSignChange
    Friend Const Nominee As Integer = ProfileRequestType.Nominee
    Friend Const Address_Contact As Integer = ProfileRequestType.Address_Contact
    Friend Const Bank_DPDetails_Expose As Integer = ProfileRequestType.Bank_DPDetails_Expose
    Friend Const ThirdPartyAuthorisation As Integer = ProfileRequestType.ThirdPartyAuthorisation
    Friend Const E_Contract_DietActivation As Integer = ProfileRequestType.E_Contract_DietActivation
End Class

''' <summary>The other program's query settings and helpers that the request pages name: this program sends its queries
''' plain (no encryption flag is ever set) and reads them through GetDataTable.</summary>
Friend Module PcrRequestGlobals
    Friend gsEncryptQuery As Integer
    Friend IsEncrypted As Integer
    Friend UseEncrypt As Integer
    Friend ConfiginforObj As Integer
    Friend gsQuerySalt As String
    Friend gsQueryRandom As Single
    Friend Seed As Single
    Friend GetRdn As Single
    Friend gsKeyNo As Single
    Friend strguid As String
    Friend SeedString As String = " --"
    Friend frmext405 As String = "Query: "
    Friend PRGID As String = ""
    Friend ReadOnly md As New PcrQueryOptions
    Friend AdditionalFilter As String = ""
    Friend QueryFilter As String = "1 = 1"
    Friend pcSearchResultSep As String = ","
    Friend pcSearchFormCap As String
    Friend pcCommonSearchFormBaseCap As String = "Search :"
    Friend gcDpIds As String() = {""}
    Friend Const gcHAVE_SPACE_OR_PUNCTUATION As String = "Spaces or punctuation are not allowed here."
    Friend Const msgerror_birthdate As String = "Date of birth cannot be later than today."
    ' The address page's look-ups: the proofs of the CM proof master and the states.
    Friend Const gcSelectAddressProofId As String = "select cproofid as ""Code"", cproofdesc as ""Description"" from tblcmproof"
    Friend Const gcLookupserviceState As String = "select cstate as ""Code"" from tblstatelookup"
    ' SQL pieces the third party page builds its query from.
    Friend Const SELECT_QUERY_HOLDING As String = "SELECT * FROM (SELECT ROWNUM RN"
    Friend Const FROM As String = " FROM "
    Friend Const WHERE As String = " WHERE "
    Friend Const EQUATOR As String = " = "
    Friend Const AND_MY As String = " AND "
    Friend Const RCOL As String = ")"
    ' Column names of the request pages' queries.
    Friend Const ColConstThirdPartyNo As String = "COMMONCLIENTNUMBER"
    Friend Const ColConstTransNo As String = "REFNO"
    Friend Const ColConstFirmNo As String = "FIRMNO"
    Friend Const ColConstHolder As String = "HOLDER"
    Friend Const ColConstPoaId As String = "POAID"
    Friend Const ColConstActivationDt As String = "ACTIVATIONDT"
    Friend Const ColConstDeActivationDt As String = "DEACTIVATIONDT"
    Friend Const ColConstPoaOptionType As String = "POAOPTIONTYPE"
    Friend Const CONST_DEFAULT_FLAG As String = "DEFAULTFLAG"
    Friend Const CONST_BANK_CODE As String = "BANKCODE"
    Friend Const CONST_BANK_NAME As String = "BANKNAME"
    Friend Const CONST_AC_NO As String = "ACNO"
    Friend Const CONST_AC_TYPE As String = "ACTYPE"
    Friend Const CONST_BRANCH_CODE As String = "BRANCHCODE"
    Friend Const CONST_MICR_CODE As String = "MICRCODE"
    Friend Const CONST_RTGS_NAME As String = "RTGSNAME"
    Friend Const CONST_IFSC_CODE As String = "IFSCCODE"
    Friend Const CONST_AC_NAME As String = "ACNAME"
    Friend Const CONST_IS_DEFAULT As String = "ISDEFAULT"
    Friend Const CONST_DPID As String = "DPID"
    Friend Const CONST_DP_CODE As String = "DPCODE"
    Friend Const CONST_DP_NAME As String = "DPNAME"
    Friend Const CONST_DELETE_FLAG As String = "DELETEFLAG"
    Friend Const CONST_DDPI_FLAG As String = "DDPIFLAG"

    Friend Function GetQueryDataTable(ByVal pcSql As String, ByVal pnEncrypt As Integer) As DataTable
        Return GetDataTable(pcSql)
    End Function
    Friend Function GetTableByQuery(ByVal pcSql As String, ByVal pnEncrypt As Integer) As DataTable
        Return GetDataTable(pcSql)
    End Function
    Friend Function GetRecords(ByVal pcSql As String, ByVal pnConnection As Integer) As DataTable
        Return GetDataTable(pcSql)
    End Function
    Friend Function GetsTraderCodeTable(ByVal pcSql As String, ByVal pcUser As String, ByVal pcCompany As String, ByVal pcDpId As String, ByVal pcAccounts As Object, ByVal pnEncrypt As Integer) As DataTable
        Return GetDataTable(pcSql)
    End Function
    Friend Sub CcmErrorHandler(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Friend Sub RecordException(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Friend Sub gcWriteToErrtxt(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Friend Function ShowInformation(ByVal pcMsg As String, Optional ByVal pcCaption As String = Nothing, Optional ByVal poButtons As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal poIcon As MessageBoxIcon = MessageBoxIcon.Information, Optional ByVal pFrm As Object = Nothing) As DialogResult
        Return ZensatroShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function

    ''' <summary>A column's value as T: the type's default for a null.</summary>
    Friend Function CastTo(Of T)(ByVal pValue As Object) As T
        If pValue Is Nothing OrElse IsDBNull(pValue) Then Return Nothing
        Return CType(Convert.ChangeType(pValue, GetType(T)), T)
    End Function
    Friend Function AssignValue(Of T)(ByVal pValue As Object) As T
        Return CastTo(Of T)(pValue)
    End Function

    ''' <summary>Copies the first row of a request's table into the request structure's properties of the same
    ''' names.</summary>
    <System.Runtime.CompilerServices.Extension()>
    Friend Sub AssignValue(Of TStruct As RequestStructBase)(ByVal poTarget As RequestStructBase, ByVal pdtData As DataTable, ByVal poStruct As TStruct)
        If pdtData Is Nothing OrElse pdtData.Rows.Count = 0 Then Return
        For Each loColumn As DataColumn In pdtData.Columns
            Dim loProp = poStruct.GetType().GetProperty(loColumn.ColumnName, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)
            If loProp Is Nothing OrElse Not loProp.CanWrite OrElse IsDBNull(pdtData.Rows(0)(loColumn)) Then Continue For
            Dim loType As Type = If(Nullable.GetUnderlyingType(loProp.PropertyType), loProp.PropertyType)
            loProp.SetValue(poStruct, Convert.ChangeType(pdtData.Rows(0)(loColumn), loType))
        Next
    End Sub

    ''' <summary>The request type (ProfileRequestType) a request structure belongs to.</summary>
    <System.Runtime.CompilerServices.Extension()>
    Friend Function DocTypeRequest(ByVal poStruct As RequestStructBase) As Integer
        If TypeOf poStruct Is NomineeRequest Then Return ProfileRequestType.Nominee
        If TypeOf poStruct Is AddressContRequest Then Return ProfileRequestType.Address_Contact
        If TypeOf poStruct Is BankDPExposureRequest Then Return ProfileRequestType.Bank_DPDetails_Expose
        If TypeOf poStruct Is ThirdPartyRequest Then Return ProfileRequestType.ThirdPartyAuthorisation
        If TypeOf poStruct Is EContDietRequest Then Return ProfileRequestType.E_Contract_DietActivation
        Return ProfileRequestType.NameSignChange
    End Function
End Module

''' <summary>The other program's query option (Rnd 1 salts and encrypts a query); this program leaves it 0.</summary>
Friend NotInheritable Class PcrQueryOptions
    Friend Property Rnd As Integer
    Friend Function ReadTable(ByVal pcSql As String, ByVal pnRnd As Integer) As DataTable
        Return GetDataTable(pcSql)
    End Function
End Class

''' <summary>Keys the other program encrypts its queries with; this program sends them plain.</summary>
Friend NotInheritable Class MySqlKeyConst
    Friend Const FromLcm As String = ""
End Class
Friend NotInheritable Class CCMServiceRequestConstants
    Friend Const cSelect_Command_Type As String = ""
End Class

''' <summary>Enables or disables a request page's editors as its mode changes.</summary>
Friend Module EnableDisableFields
    Friend Sub DisableControl(ByVal poParent As Control, ByVal poExcept As Object, ByVal pbAll As Boolean)
        EnableControl(poParent, poExcept, False)
    End Sub
    Friend Sub EnableControl(ByVal poParent As Control, ByVal poRequest As Object, ByVal pbEnable As Boolean)
        For Each loControl As Control In poParent.Controls
            If TypeOf loControl Is DevExpress.XtraEditors.BaseEdit Then
                CType(loControl, DevExpress.XtraEditors.BaseEdit).Properties.ReadOnly = Not pbEnable
            Else
                EnableControl(loControl, poRequest, pbEnable)
            End If
        Next
    End Sub
End Module

Partial Module Errormanager
    Friend Enum enmErrorStrings
        ExecutionErr = 1
    End Enum
End Module

Partial Public Class RejectionStruct
    ' The client of a rejected request, which the reject reason screen fills.
    Public Property ClientCode As String
    Public Property CommonClientNumber As Integer
    Public Property FirmNumber As String
End Class

Partial Public Class UCNomineeRequest
    Private moNomineeComboHandler As LocationTrio
    Private moGuardianComboHandler As LocationTrio
    ''' <summary>Sets the page up once its controls are made (InitControls).</summary>
    Private Sub InitializeModule()
        InitControls()
    End Sub
End Class

Partial Public Class UCEContDietSegRequest
    ''' <summary>Fills the page's look-ups (InitializeView).</summary>
    Private Sub InitControls()
        InitializeView()
    End Sub
End Class

Partial Public Class UCThirdPartyRequest
    ''' <summary>Makes the page's request, binds its look-ups and its editors.</summary>
    Private Sub InitializeControls()
        InitializeVariables()
        BindLookups()
        BindControls()
    End Sub
End Class

Partial Public Class UCAddressRequest
    ''' <summary>What ticking "same as" does: the page that holds both addresses copies one into the other.</summary>
    Public chkSameas_Action As Action
End Class

''' <summary>The client's earlier scanned images, which no file held: an empty viewer.</summary>
Public Class frmPriviousImage
    Inherits DevExpress.XtraEditors.XtraForm
End Class

Partial Public Class FrmDalvezoPCR
    ''' <summary>Sets the request flags the save sends from the changes each request structure recorded.</summary>
    Private Sub AssignRequestChange(ByVal pAddType As AddressContRequest, ByVal pThridParty As ThirdPartyRequest, ByVal pBankDpExposure As BankDPExposureRequest, ByVal pEConDietSeg As EContDietRequest, ByVal pNomRequest As NomineeRequest, ByVal pNameSign As NameSignRequest)
        ProfileRequestFlag = New RequestFlag("N")
        If pAddType IsNot Nothing Then
            ProfileRequestFlag.ADDRESSFLAG = pAddType.AddressChanged
            ProfileRequestFlag.CONTACTFLAG = pAddType.ContactChanged
            ProfileRequestFlag.IDPROOFFLAG = pAddType.ProofIDChanged
        End If
        If pBankDpExposure IsNot Nothing Then
            ProfileRequestFlag.BANKFLAG = pBankDpExposure.BankChanged
            ProfileRequestFlag.DPFLAG = pBankDpExposure.DPChanged
            ProfileRequestFlag.EXPOSURESCHEMEFLAG = pBankDpExposure.ExposureChanged
        End If
        If pThridParty IsNot Nothing Then
            ProfileRequestFlag.THIRDPARTYFLAG = pThridParty.ThirdPartyAuth
            ProfileRequestFlag.AUTHORISATIONFLAG = pThridParty.AuthorisationDetails
            ProfileRequestFlag.TRADEACCLOSUREFLAG = pThridParty.TradingACClosureDTChanged
            ProfileRequestFlag.DEMATACCLOSUREFLAG = pThridParty.DPACClosureDTChanged
            ProfileRequestFlag.DORMANTFLAG = pThridParty.DormACActivateChanged
            ProfileRequestFlag.PANFLAG = pThridParty.NewPanNoChanged
            ProfileRequestFlag.POAFLAG = pThridParty.PoaChanged
        End If
        If pEConDietSeg IsNot Nothing Then
            ProfileRequestFlag.ECONTRACTFLAG = pEConDietSeg.ContractChanged
            ProfileRequestFlag.ONLINEDIETFLAG = pEConDietSeg.OnlineDietChanged
            ProfileRequestFlag.SEGMENTFLAG = pEConDietSeg.SegmentChanged
            ProfileRequestFlag.SMSFLAG = pEConDietSeg.SmsActiveFlag
            ProfileRequestFlag.ANNUALINCOMEFLAG = pEConDietSeg.AnnualIncomeChanged
            ProfileRequestFlag.COMMODITYFLAG = pEConDietSeg.CommodityChanged
        End If
        If pNomRequest IsNot Nothing Then
            ProfileRequestFlag.NOMINATIONFLAG = pNomRequest.NomineeFlag
            ProfileRequestFlag.DPNOMINATIONFLAG = pNomRequest.DPNomineeFlag
        End If
        If pNameSign IsNot Nothing Then
            ProfileRequestFlag.NAMECHANGEFLAG = pNameSign.NameChanged
            ProfileRequestFlag.SIGNATUREFLAG = pNameSign.SignChanged
            ProfileRequestFlag.DELINKINGFLAG = pNameSign.Delinkingflag
        End If
    End Sub

    ''' <summary>Expands one stage group of the stage bar and collapses the others.</summary>
    Friend Sub ExpandOnlyOneGroup(ByVal poGroup As DevExpress.XtraNavBar.NavBarGroup, ByVal pbExpand As Boolean)
        For Each loGroup As DevExpress.XtraNavBar.NavBarGroup In navCtrl_ReqStages.Groups
            loGroup.Expanded = pbExpand AndAlso loGroup Is poGroup
        Next
    End Sub
End Class

Partial Public Class BankDetail
    ''' <summary>The row's action code; "4" marks a row deleted.</summary>
    Public Property Action As String
End Class

Partial Public Class BankDetailDp
    ''' <summary>The row's action code; "4" marks a row deleted.</summary>
    Public Property Action As String
End Class

Partial Friend NotInheritable Class Globals
    ' The other program's connection flag and query salt; this program reads its queries plain.
    Friend Shared SCADAConn As Integer
    Friend Shared RandomValue As String
End Class

Partial Public Class UCBankDPExposRequest
    ''' <summary>The bank and DP grids' rows are kept as entered: every row has its bank (DP) code.</summary>
    Private Function DoGridValidations(ByVal pbShowMsg As Boolean) As Boolean
        Return GridRowsHave(grVwBankDetail, "BankCode", pbShowMsg)
    End Function
    Private Function DoGridValidationsDp(ByVal pbShowMsg As Boolean) As Boolean
        Return GridRowsHave(grVwDpDetail, "DpId", pbShowMsg)
    End Function
    Private Function GridRowsHave(ByVal poView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal pcField As String, ByVal pbShowMsg As Boolean) As Boolean
        For lnRow As Integer = 0 To poView.RowCount - 1
            If String.IsNullOrWhiteSpace(CStr(If(poView.GetRowCellValue(lnRow, pcField), ""))) Then
                If pbShowMsg Then ZensatroShowMessage(pcField & " cannot be blank.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Return False
            End If
        Next
        Return True
    End Function
    Private Function clearAllocation() As Boolean
        Return True
    End Function
    Private Function bckupNominee() As Boolean
        Return True
    End Function
End Class

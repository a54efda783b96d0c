Option Compare Text
' The CDSL and NSDL masters: what their pieces call and no file holds, written from
' their callers, each handing on to this program's own helpers.

Partial Public Class FrmCDSLBranchMaster
    ''' <summary>The save, list and browse queries of the branch master (FrmCDSLBranchMaster_Helper.2).</summary>
    Friend moMainClass As FrmCDSLBranchMaster_Helper = Nothing
    ''' <summary>The branch's city, state and country editors (LocationTrio), which the helper names moLocCombo.</summary>
    Friend moBranchAddress As LocationTrio = Nothing
    Friend ReadOnly Property moLocCombo As LocationTrio
        Get
            Return moBranchAddress
        End Get
    End Property

    ''' <summary>The constructors' set-up: the firms, the layout and the navigator (InitializeformDeclaration).</summary>
    Private Sub FillCDSLFirms()
        FillFirmDetails(Nothing, Nothing)
        InitializeformDeclaration()
    End Sub

    Private Sub OnSave()
        If mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Yes Then
            If Not ValidateInput() Then Exit Sub
            Dim lcReturnMsg As String = String.Empty
            If Not CallProcedure(lcReturnMsg) Then
                ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Exit Sub
            End If
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        End If
    End Sub

    Private Sub frmSave() Implements IZensatroOperation.frmSave
        OnSave()
    End Sub

    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        grConFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
        setFirmData()
    End Sub

    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        Dim loBrowse As New FrmCommonBrowse
        With loBrowse
            .pcBrowFormCap = "Browse : " & Me.Text
            .pcBrowQuery = GetDisplayQuery() & " order by ""BranchCode"""
            .mbmultivalue = True
            .ShowDialog(Me)
            If .pcBrowRetString Is Nothing Then Exit Sub
            Dim loFirm As Object = .grvwBrowse.GetRowCellValue(.grvwBrowse.FocusedRowHandle, "FirmNumber")
            Dim loCode As Object = .grvwBrowse.GetRowCellValue(.grvwBrowse.FocusedRowHandle, "BranchCode")
            FindIndex("BranchCode = '" & Convert.ToString(loCode).Replace("'", "''") & "'", loFirm, True, False)
        End With
    End Sub

    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        Dim lcReturnMsg As String = String.Empty
        If CallProcedure(lcReturnMsg) Then CommonAfterOperation(grVwFirmDetails)
        If Not lcReturnMsg.Equals(String.Empty) Then ZensatroShowMessage(lcReturnMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
    End Sub

    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        ctxtBranchCode.Enabled = False
        chkCboEditFirmNo.Enabled = False
        Segmentationdisable()
        ctxtBranchName.Focus()
    End Sub

    Private Sub frmFind() Implements IZensatroOperation.frmFind
        frmBrowse()
    End Sub

    Private Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub

    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub

    Private Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("CdslBranchmasterAdd", "CdslBranchmasterEdit", "CdslBranchmasterDel", Me)
    End Function
End Class

''' <summary>The courier master's business object under the name the screen gives it: FrmCDSLCourierMaster_Helper,
''' whose save, browse and find it hands on to.</summary>
Friend Class CourierMasterBL
    Inherits FrmCDSLCourierMaster_Helper
    Public Sub New(pForm As FrmCDSLCourierMaster)
        MyBase.New(pForm)
    End Sub
    Friend Function AfterUpdateQuery(ByRef pcMessage As String) As Boolean
        Return CallProcedure_Helper(pcMessage)
    End Function
    Friend Sub Browse()
        OnBrowse_helper()
    End Sub
    Friend Sub Find()
        OnFind_helper()
    End Sub
End Class

Partial Public Class FrmCDSLZonalmaster
    ''' <summary>The zone's state editor (LocationTrio), made by OnInitialiseChild.</summary>
    Friend moLocTrio As LocationTrio = Nothing
End Class

Partial Public Class FrmDpBase
    ''' <summary>The toolbar's answer to the save question, which the screens read as their own.</summary>
    Protected ReadOnly Property msgBoxResult As DialogResult
        Get
            Return mnuBarAutomate.msgBoxResult
        End Get
    End Property
    ''' <summary>The toolbar's common functions (clear, enable), which the screens name as their own.</summary>
    Protected ReadOnly Property moLdcommFunc As LDcommonFunctions
        Get
            Return mnuBarAutomate.moLdcommFunc
        End Get
    End Property
    ''' <summary>The toolbar's record navigator, which the screens name as their own.</summary>
    Protected ReadOnly Property DNFillDisplay As DevExpress.XtraEditors.DataNavigator
        Get
            Return mnuBarAutomate.DNFillDisplay
        End Get
    End Property
End Class

' The branch master's pieces come from another program: its licence type, query runner, record reader, view
' names and error log are written here over this program's own (GetDataTable, CheckForNull, CatchOperations).
Partial Public Class FrmCDSLBranchMaster
    Friend Enum LicenseType
        seat
        server
    End Enum
    ''' <summary>The queries come plain here, not encrypted for a seat licence.</summary>
    Private ReadOnly mLicType As LicenseType = LicenseType.server
    Private rnd_str As Single
    ''' <summary>The other program's default link (its helper's "DB_LINK_CDSL"), which no link of this program is: the code
    ''' check reads the branch codes of zensatro.vw_brmast_&lt;link&gt;.</summary>
    Private Const DB_LINK_DEFAULT As String = "DB_LINK_CDSL"
    Private Const DB_SCHEMA As String = "zensatro"
    Private Const DOT As String = "."
    Private Const FRM_CDSL_BRANCH As String = "frmcdslbranchmaster"
    Private Const VW As String = "vw_brmast_"
    Private Const SELECT_ORDER_BY As String = "bbrcode"
    Private Const metxtbLblValNM_INVALID_EMAIL As String = "Invalid Email Id"
    ''' <summary>The TORVEDOR builder of the branch lists, the one its constructor makes.</summary>
    Private ReadOnly Property CDSLBranchMasterMainClass As TORVEDOR.clsCDSLMasterdetails
        Get
            Return Cls_CDSL_Master_OBJ
        End Get
    End Property
    Private ReadOnly Property mCompCode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property XtraMDIfrm As frmMenu
        Get
            Return My.Forms.frmMenu
        End Get
    End Property
    Private Function intSelect(ByVal pcSql As String, ByVal pLicType As LicenseType) As DataTable
        Return GetDataTable(pcSql)
    End Function
    Private Function GetStringValue(Of T)(ByVal value As Object) As Object
        Return CheckForNull(Of T)(value)
    End Function
    Private Sub LD_ErrorLog(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Function IsValidEmail(ByVal pcEmail As String) As Boolean
        Return EmailCheck(pcEmail)
    End Function
    Private Sub SetNumericProperty(Of CtrlInf_o, CtrlHelpInfo)(ByVal pForm As Object)
        ControlInfo.AssignControlInfo(Of CtrlInf_o, CtrlHelpInfo)(pForm)
    End Sub
End Class

' The group master's pieces come from another program: its session, data engine and helpers are written here.
Partial Public Class FrmCDSLGroupMaster
    Private Enum strDbAction
        RqCheckdupe
    End Enum
    Private ReadOnly Property CompanyCode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private Const EncryptionMode As String = "0"
    Private Const SIMPLEPASSWORD As String = "SQL_DECRYPT_KEY_PLACEHOLDER"
    Private Const ftAppendAdd As String = "ADD"
    Private Const ftAppendToValues As String = "VALUE="
    Private Const ftAppendFields As String = "FIELD:"
    Private Const gcTableName As String = "CDSL_GROUP_TBL"
    Private Const gcPrimaryKey As String = "GROUP_CODE"
    Private ReadOnly gaEditMode() As String = {"N"}
    Private Function FillDbData(ByVal pcSql As String, ByVal pcMode As String) As DataTable
        Return GetDataTable(pcSql)
    End Function
    Private Sub doErrorLog(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub FitGrid(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView)
        SetGridFeatures(grv)
    End Sub
    Private Sub ExtendedCtrlKeyActn(Of CtrlInf_o)(ByVal pForm As Object)
        ControlInfo.AssignControlInfo(Of CtrlInf_o)(pForm)
    End Sub
    ''' <summary>The other program's generic table engine, which the save hands its fields to: not served here,
    ''' so it answers why, as the screen shows a refusal.</summary>
    Private Function LDDataAddEditLogic(ByVal pAction As strDbAction, ByVal paFields As ArrayList, ByVal pcTable As String,
                                        ByVal pcKey As String, ByVal pcMode As String, ByVal pnCalledFrom As Integer) As String
        Return "Group Master: the data engine this screen saves through (LDDataAddEditLogic) is another program's and is not served."
    End Function
End Class

' The courier master's pieces come from another program: its column names, messages and data calls.
Partial Public Class FrmCDSLCourierMaster
    Private Const C_TblCDSLMSTCOURIER As String = "tblcourier@"
    Private Const gTblRPTDETAILS As String = "cmcdsllink"
    Private Const gTblRptTempDetails As String = "cmnsdllink"
    Private Const C_ColCDSLCRMRCRSName As String = "ccouriercode"
    Private Const C_ColCDSLCOURNAME As String = "Name"
    Private Const C_ColCDSLCOURCONADD1 As String = "Address1"
    Private Const C_ColCDSLCOURCONADD2 As String = "Address2"
    Private Const C_ColCDSLCOURCONADD3 As String = "Address3"
    Private Const C_ColCDSLCOURCONCITY1 As String = "City"
    Private Const C_ColCDSLCOURCONSTATE1 As String = "State"
    Private Const C_ColCDSLCOURCONCNTRYCD1 As String = "Country"
    Private Const C_ColCDSLCOURCONPIN As String = "Pincode"
    Private Const C_ColCDSLCOURCONPHO1 As String = "TelNo1"
    Private Const C_ColCDSLCOURCONPHO2 As String = "TelNo2"
    Private Const C_ColCDSLCOURCONFAX As String = "Fax"
    Private Const C_ColCDSLCOURCONEMAILID As String = "Email"
    Private Const C_ColCDSLCOURCONPERSON As String = "ContactPerson"
    Private Const C_ColCDSLCOURCONDESG As String = "Designation"
    Private Const invalidEmailIdErrorMsg As String = "Invalid Email Id"
    Private Const FrmLDMessageSavedConfirmation As String = "Record Saved Successfully"
    ''' <summary>The prefix of the codes the program keeps for itself, which the screen refuses.</summary>
    Private Const ZSeriesCharNoEdit As String = "ZZZ"
    Private Const gdatViewDate As String = "0"
    Private Function cNullChk(Of T)(ByVal value As Object) As Object
        Return CheckForNull(Of T)(value)
    End Function
    Private Function EmailIdvalidation(ByVal pcEmail As String) As Boolean
        Return EmailCheck(pcEmail)
    End Function
    Private Sub InvokeInitialisationsOnControls(Of CtrlInf_o)(ByVal pForm As Object)
        ControlInfo.AssignControlInfo(Of CtrlInf_o)(pForm)
    End Sub
    ''' <summary>The other program's common calls, each handing on to this program's own.</summary>
    Private NotInheritable Class LdComm
        Public Shared ReadOnly Property gActiveUserID As TORVEDOR.clsconnection
            Get
                Return LdSession
            End Get
        End Property
        Public Shared Function LD_GetDataTable(ByVal pcSql As String, ByVal pcFlag As String) As DataTable
            Return GetDataTable(pcSql)
        End Function
        Public Shared Sub ZENSATRO_ErrMesg(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
        Public Shared Function LD_MessageBox(ByVal pcMsg As String, ByVal pcCaption As String, ByVal poButtons As MessageBoxButtons,
                                             ByVal poIcon As MessageBoxIcon, ByVal pFrm As DevExpress.XtraEditors.XtraForm) As DialogResult
            Return ZensatroShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
        End Function
    End Class
End Class

' The clear flag of the toolbar's key event under the courier master's name for it.
Partial Public Class CcmKeyEventArgs
    Public ReadOnly Property mbCtrlAltBackSpace As Boolean
        Get
            Return mbClearYes
        End Get
    End Property
End Class

Namespace My
    Partial Friend Module MyProject
        Partial Friend NotInheritable Class MyForms
            ''' <summary>The menu form under the name the sub-family master gives it.</summary>
            Public ReadOnly Property FrmMDIMain As frmMenu
                Get
                    Return frmMenu
                End Get
            End Property
        End Class
    End Module
End Namespace

''' <summary>The sub-family master's help texts (ControlInfo) under its name for them.</summary>
Friend Module CCMDPClassMapper
    Public Sub MapComponents(Of CtrlInf_o)(ByVal pForm As Object)
        ControlInfo.AssignControlInfo(Of CtrlInf_o)(pForm)
    End Sub
End Module

' The sub-family master's pieces come from another program: its column names, messages, session and data engine.
Partial Public Class FrmCDSLSubFamily
    Private NotInheritable Class ITReturn
        Public ReadOnly Property Subfamily As TORVEDOR.clsconnection
            Get
                Return LdSession
            End Get
        End Property
    End Class
    Private ReadOnly gITReturn As New ITReturn
    Private Const gcLOADDB As String = "N"
    Private Const gckey As String = "SQL_DECRYPT_KEY_PLACEHOLDER"
    Private Const gcDecryptionSplit As String = "~"
    Private Const gcC_Code As String = "SubFamilyCode"
    Private Const gcC_Name As String = "SubFamilyName"
    Private Const gcC_Address1 As String = "Address1"
    Private Const gcC_Address2 As String = "Address2"
    Private Const gcC_Address3 As String = "Address3"
    Private Const gcC_City As String = "City"
    Private Const gcC_State As String = "State"
    Private Const gcC_Country As String = "Country"
    Private Const gcC_PinCode As String = "PinCode"
    Private Const gcC_IsActive As String = "SELECT"
    Private Const gcFamilyCodes As String = "FamilyCode"
    Private Const gcDp_code As String = "Dp_code="
    Private Const gcFm_Firmno As String = "Fm_Firmno="
    Private Const gcFm_Cucat As String = "Fm_Cucat="
    Private Const gcTB_SubFamily As String = "tblsubfamily@cmcdsllink"
    Private Const gcFunCheckSubFamilyExist As String = "SP_CDSLSUBFAMILY"
    Private Const gcChkStatus As String = "99"
    Private Const gccoltab As String = "~"
    Private Const gccoltabs As String = "¥"
    Private Const cSep As String = ","
    Private Const gcEXC_HANDLER As String = "20001"
    Private Const gcSHOW_MSG As String = "20001:"
    Private Const gccnstselect As String = "SubFamilyCode = '{0}'"
    Private Const gccnst As String = "'"
    Private Const gcINSERTADD_MODE As String = "I"
    Private Const gcINSERTEDIT_MODE As String = "U"
    Private Const gcFirmVALI As String = "Firm No. Can't be Empty"
    Private Const gcfamilyVALI As String = "Family Code Can't be Empty"
    Private Const gcsubfamilycode As String = "Sub Family Code Can't be Empty"
    Private Const gcsubfamilyName As String = "Sub Family Name Can't be Empty"
    Private Const gcCHARMSG As String = "Special characters are not allowed"
    Private Const gcgBrowse As String = "Browse : "
    Private Const gcgSearch As String = "Find : "
    Private Const gcDEFAULTGRIDCOLWIDTH As String = "100,100,150,100,100,100"
    Private Const gcModuleMaster As String = "CdslSubFamilyAdd"
    Private Const gcFunctionSubFamily As String = "CdslSubFamilyEdit"
    Private Const gcScreenSubFamily As String = "CdslSubFamilyDel"
    Private Const gnAPPLICATIONDBTYPE As Integer = 1
    Private ReadOnly Property gcConnectionString As String
        Get
            Return gcDataString(0)
        End Get
    End Property
    Private ReadOnly Property gaDatabaseNames As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private Function FDI(Of T)(ByVal value As Object) As Object
        Return CheckForNull(Of T)(value)
    End Function
    Private Function Load_GetSearchRecord(ByVal pcSql As String, ByVal pcLoadDb As String) As DataTable
        Return GetDataTable(pcSql)
    End Function
    Private Sub ClsFormFailure(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Function DisplayMsg(ByVal pcMsg As String, ByVal pcCaption As String, ByVal poButtons As MessageBoxButtons,
                                ByVal poIcon As MessageBoxIcon, ByVal pFrm As DevExpress.XtraEditors.XtraForm) As DialogResult
        Return ZensatroShowMessage(pcMsg, pcCaption, poButtons, poIcon, pFrm)
    End Function
    ''' <summary>The other program's database engine, which the save hands its fields to: not served here, so it
    ''' answers why, as the screen shows a refusal.</summary>
    Private NotInheritable Class DbEngine
        Public Function CallFunction(ByVal pcFunction As String, ByVal paFields As ArrayList, ByVal pnDbType As Integer,
                                     ByVal pcConnection As String, ByVal pcDatabase As String, ByVal pnCalledFrom As Integer) As Object
            Return "Sub Family Master: the database engine this screen saves through is another program's and is not served."
        End Function
    End Class
    Private ReadOnly moDBEngg As New DbEngine
End Class

Partial Public Class FrmCDSLBranchMaster
    ''' <summary>The navigator's branch codes (the helper's FillDNFillDisplay_Helper), which the record display and
    ''' Browse find a branch in.</summary>
    Public Overrides Sub FillDNFillDisplay()
        FillDNFillDisplay(moMainClass.FillDNFillDisplay_Helper(), {"BranchCode"}, chkCboEditFirmNo)
    End Sub
End Class

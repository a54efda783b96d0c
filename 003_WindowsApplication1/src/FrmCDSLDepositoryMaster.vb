' Maintains CDSL depository master records (DP ID, name, four address lines, pin code, phone and
' fax) through a form driven by the shared menu bar's add, edit, delete, find and browse commands.
' Each command sets mCucat, and SaveToDataBase sends that mode with the trimmed field values to a
' service method. The status at the front of the service's reply sets mbSaveFailed, which frmSave
' reads. DisplayRecord loads a chosen row into the text boxes and records its DP ID, so the DP ID
' check can tell an unchanged key in edit mode from a duplicate. Option Compare Text makes every
' string comparison here case-insensitive, including the duplicate check and the status code test.
Option Compare Text
Imports TORVEDOR.clsDeclaration
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common
Imports CCMService.Authentication
Public Class FrmCDSLDepositoryMaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IOperationRole
    ''' <summary>
    ''' Builds every query the form runs; the integer argument selects the query variant.
    ''' </summary>
    Dim moAddressData_cl As TORVEDOR.clsCDSLMasterdetails = New TORVEDOR.clsCDSLMasterdetails
    Dim moAddressData_Helper As ClsCDSLDepositoryMaster_Helper = Nothing
    ''' <summary>
    ''' Set by each SaveToDataBase call and read by frmSave to decide whether to reset the form.
    ''' </summary>
    Dim mbSaveFailed As Boolean = False
    ''' <summary>
    ''' DP ID of the record last shown by DisplayRecord, so editing that record without changing its
    ''' key is not reported as a duplicate.
    ''' </summary>
    Dim mcLoadedDPId As String = ""
    Public Sub New()
        InitializeComponent()
        InitForm()
    End Sub

    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        InitializeComponent()
        ' The DP is assigned before InitForm, so the first navigator fill runs after it is set.
        AssignCurrentDp(pCurrentDp)
        InitForm()
    End Sub


    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        mCucat = conADD
        cTxtDPID.Focus()
    End Sub

    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        mCucat = conEdit
    End Sub


    ''' <summary>
    ''' Delete uses the same payload as add and edit; only CUCAT changes. The navigator and grid are
    ''' reloaded whether or not the service reports success.
    ''' </summary>
    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        mCucat = conDelete
        SaveToDataBase()
        FillDNFillDisplay()
        GetAllData()
    End Sub

    ''' <summary>
    ''' The menu bar has already asked the user and stored the answer in msgBoxResult.
    ''' </summary>
    Private Sub frmSave() Implements IZensatroOperation.frmSave
        ' Yes saves and, if the save succeeds, resets the form, No resets it without saving, and
        ' Cancel leaves the entry in progress untouched.
        If (mnuBarAutomate.msgBoxResult = DialogResult.Yes) Then
            SaveToDataBase()
            If Not mbSaveFailed Then
                Me.CommonAfterOperation(Nothing)
                mnuBarAutomate.DNFillDisplay.Enabled = True
            End If
        ElseIf (mnuBarAutomate.msgBoxResult = DialogResult.No) Then
            Me.CommonAfterOperation(Nothing)
        ElseIf (mnuBarAutomate.msgBoxResult = DialogResult.Cancel) Then
            ' DO Nothing
        End If
    End Sub

    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        Dim lcQuery As String = ""
        lcQuery = moAddressData_cl.getCDSLDepositorymaster(lcmakerchecker, 3, "", gcCDSLDB)
        Dim frmCD As New FrmCommonBrowse
        With frmCD
            .pcBrowFormCap = "Search CDSL /Depository Master"
            .pcBrowQuery = lcQuery
            .mbmultivalue = True
            .ShowDialog()
        End With
        Dim lcStr() As String
        ' The browse dialog returns its selected values joined by Chr(2); the first value is taken
        ' as the record ID and used in a LIKE filter on the loaded rows.
        lcStr = Split(frmCD.pcBrowRetString, Chr(2))
        If lcStr.Count > 0 Then
            Dim lcstr1 = String.Format("CDSLDepositoryMaster_ID like '{0}'", lcStr(0))
            FindIndex(lcstr1, Nothing, True, True)
        End If
    End Sub

    Private Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Private Sub frmFind() Implements IZensatroOperation.frmFind
        Dim lcQuery As String = ""
        lcQuery = moAddressData_cl.getCDSLDepositorymaster(lcmakerchecker, 1, "", gcCDSLDB)
        ' For this database the query comes back encrypted; after decryption only the text before
        ' the first "~" is kept as the search SQL.
        If gcCDSLDB = gcDBOMS Then
            lcQuery = CommonCryptoEngine.DecryptSql(lcQuery, "BodcReadKey")
            Dim lcStr_array() = Split(lcQuery, "~")
            lcQuery = lcStr_array(0) & ""
        End If
        Dim frmCD As New frmCommonSearch
        With frmCD
            .pcSearchFormCap = "Find CDSL /Depository Master"
            .SearchSQL = lcQuery
            .SearchFiledsList = "Fields Name"
            .ShowDialog()
        End With
        Dim lcStr() As String
        lcStr = Split(frmCD.pcSearchRetString, Chr(2))
        If lcStr.Count > 0 Then
            Dim lcstr1 = String.Format("CDSLDepositoryMaster_ID like '{0}'", lcStr(0))
            FindIndex(lcstr1, Nothing, True, False)
        End If
    End Sub

    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Private Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub
    ''' <summary>
    ''' Process is always Insert; the service tells add, edit and delete apart by the CUCAT entry.
    ''' Each entry is a "Column=value" string with the text box value trimmed.
    ''' </summary>
    Friend Sub SaveToDataBase()
        Dim larrupdatearray As ArrayList = New ArrayList
        With larrupdatearray
            .Add("Process=Insert")
            .Add("CUCAT=" & mCucat)
            .Add("CDSLDepositoryMaster_DPId=" & cTxtDPID.Text.ToString.Trim)
            .Add("CDSLDepositoryMaster_Name=" & cTxtDPName.Text.ToString.Trim)
            .Add("CDSLDepositoryMaster_Addres1=" & cTxtAddress1.Text.ToString.Trim)
            .Add("CDSLDepositoryMaster_Addres2=" & cTxtAddress2.Text.ToString.Trim)
            .Add("CDSLDepositoryMaster_Address3=" & cTxtAddress3.Text.ToString.Trim)
            .Add("CDSLDepositoryMaster_Address4=" & cTxtAddress4.Text.ToString.Trim)
            .Add("CDSLDepositoryMaster_PinCode=" & cTxtPinCode.Text.ToString.Trim)
            .Add("CDSLDepositoryMaster_Contactno=" & cTxtPhoneNo.Text.ToString.Trim)
            .Add("CDSLDepositoryMaster_Faxno=" & cTxtFax.Text.ToString.Trim)
        End With
        Dim lcerror As String = ""
        ' The reply is read as a two-character status code followed by message text, so it must be
        ' at least two characters long. For a reply of code plus text, Substring(0, 2) gives the
        ' code and Substring(2) the text.
        lcerror = CStr(ExecuteServiceMethod("InsertCDSLDepositorymasterDetail", larrupdatearray, gcServiceUser, gcServicePassword, gcServiceUrls(0), 1L))
        mbSaveFailed = (lcerror.Substring(0, 2) <> conSuccess)
        If lcerror.Substring(0, 2) <> conSuccess Then
            CommonShowError(lcerror.Substring(2))
        Else
            ' On success the message text is still shown to the user; the returned button is not
            ' used.
            Dim lcMessage As DialogResult = CommonShowError(lcerror.Substring(2))
        End If
    End Sub
    ''' <summary>
    ''' Loads the navigator from query variant 1, keyed on the record ID column.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()
        Dim lcQuery As String = ""
        lcQuery = moAddressData_cl.getCDSLDepositorymaster(lcmakerchecker, 1, "", gcCDSLDB)
        Dim lcColNames() As String = {"CDSLDepositoryMaster_ID"}
        FillDNFillDisplay(lcQuery, lcColNames, Nothing, gcCDSLDB)
    End Sub

    Public Overrides Sub GetAllData()
        ' The base class fills the grid first; each column is then set to a fixed width of 90.
        MyBase.GetAllData()
        Dim Lcquery = GetDisplayQuery(3)
        For ii As Integer = 0 To grVWAllData.Columns.Count - 1
            grVWAllData.Columns(ii).Width = "90"
        Next
    End Sub

    Private Sub InitForm()
        mnuBarAutomate.mnuParentFrm = mnuBarAutomate.ParentFormEnum.mnuCDSLDepositoryMaster
        ' The caption is read from the configuration path, with the literal text as the fallback.
        Me.Text = GetProperValue(Nothing, "CDSL / Depository Master", "/LDCCMAPP/CDSL/CHILD[@name='Depository Master']/description")
        FillDNFillDisplay()
    End Sub
    ''' <summary>
    ''' LnStr is a row index into moDataTable. The record is fetched again by its ID with query
    ''' variant 3, and only the first returned row is used.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal LnStr As Integer = 0, Optional ByVal Firm As String = Nothing)
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim lcDpno As Object
        Dim Lcquery = GetDisplayQuery(2)
        If moDataTable.Rows.Count > 0 Then
            lcDpno = moDataTable.Rows(LnStr).Item("CDSLDepositoryMaster_ID")
            Lcquery = moAddressData_cl.getCDSLDepositorymaster(lcmakerchecker, 3, CStr(lcDpno), gcCDSLDB)
        End If
        Dim lcDataTable As DataTable = GetDatatable(Lcquery, gcCDSLDB)
        cTxtDPID.Text = lcDataTable.Rows(0).Item("CDSLDepositoryMaster_DPId").ToString
        mcLoadedDPId = cTxtDPID.Text
        ' Name, phone and fax are read under the aliases the query returns, not under their stored
        ' column names.
        cTxtDPName.Text = lcDataTable.Rows(0).Item("DPName").ToString
        cTxtAddress1.Text = lcDataTable.Rows(0).Item("CDSLDepositoryMaster_Addres1").ToString
        cTxtAddress2.Text = lcDataTable.Rows(0).Item("CDSLDepositoryMaster_Addres2").ToString
        cTxtAddress3.Text = lcDataTable.Rows(0).Item("CDSLDepositoryMaster_Address3").ToString
        cTxtAddress4.Text = lcDataTable.Rows(0).Item("CDSLDepositoryMaster_Address4").ToString
        cTxtPinCode.Text = lcDataTable.Rows(0).Item("CDSLDepositoryMaster_PinCode").ToString
        cTxtPhoneNo.Text = lcDataTable.Rows(0).Item("Mobile No").ToString
        cTxtFax.Text = lcDataTable.Rows(0).Item("FAX No").ToString

        'Select the row in the grid
        grVWAllData.FocusedRowHandle = grVWAllData.LocateByValue("CDSLDepositoryMaster_DPId", cTxtDPID.Text)
        ' The navigator position is set to the same grid row handle so both stay on the displayed
        ' record.
        mnuBarAutomate.DNFillDisplay.Position = grVWAllData.LocateByValue("CDSLDepositoryMaster_DPId", cTxtDPID.Text)
    End Sub


    ''' <summary>
    ''' Maps the requested sequence onto the query builder: 3 gives variant 2, and any other value,
    ''' including the default 2, gives variant 3.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        If lnQuerySeq = 3 Then
            Return moAddressData_cl.getCDSLDepositorymaster(lcmakerchecker, 2, "", gcCDSLDB)
        Else
            Return moAddressData_cl.getCDSLDepositorymaster(lcmakerchecker, 3, "", gcCDSLDB)
        End If
    End Function

    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim lcSelectRow = grVWAllData.GetFocusedRow()
        ' The DP ID column is filtered with the focused row's DP ID.
        Dim lcProfileNo As String = lcSelectRow.Item("CDSLDepositoryMaster_DPId").ToString
        Dim lcStr1 = String.Format("CDSLDepositoryMaster_DPId like '{0}'", lcProfileNo)
        FindIndex(lcStr1, Nothing, True, True)
    End Sub

    ''' <summary>
    ''' Runs only while adding or editing. A blank DP ID cancels validation, so focus cannot leave
    ''' the box. A duplicate only shows a tooltip and puts focus back, without cancelling.
    ''' </summary>
    Private Sub cTxtDPID_Validating(sender As Object, e As CancelEventArgs) Handles cTxtDPID.Validating
        If (mCucat = conADD) Or (mCucat = conEdit) Then
            If cTxtDPID.Text = "" Then
                moCcmTooltip.ShowToolTip(cTxtDPID, ("Dp Id can not left blank"), System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            Else
                Dim lcQuery As String = ""
                Dim lcerr As String = ""
                lcQuery = moAddressData_cl.getCDSLDepositorymaster(lcmakerchecker, 1, cTxtDPID.Text, gcCDSLDB)
                Dim lcDataTable As New DataTable
                lcDataTable = GetDataTableFromService(lcQuery, gcServiceUser, gcServicePassword, gcServiceUrls(0), lcerr, gcCDSLDB)
                ' Flags a duplicate when the first matching row has the typed DP ID, unless the
                ' form is in edit mode and the ID still equals the loaded one. For example, a
                ' record loaded as "ABC" and typed as "abc" in edit mode matches under Option
                ' Compare Text and is not flagged.
                If lcDataTable.Rows.Count > 0 AndAlso cTxtDPID.Text.ToString = lcDataTable.Rows(conFirstRow).Item("CDSLDepositoryMaster_DPId").ToString _
                    AndAlso Not (mCucat = conEdit AndAlso cTxtDPID.Text = mcLoadedDPId) Then
                    moCcmTooltip.ShowToolTip(cTxtDPID, ("Dp Id already exists"), System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    cTxtDPID.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each key is checked against the AlphaNumeric rule. Setting KeyChar to ChrW(0) makes the text
    ''' box discard a rejected key. Any error in the check is shown to the user rather than thrown.
    ''' </summary>
    Private Sub cTxtDPID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtDPID.KeyPress, cTxtDPName.KeyPress, cTxtPinCode.KeyPress
        Try
            Dim inputValidator As New clsValidate.CustomValidationRule()
            Dim isValid = inputValidator.Validate(Me, e.KeyChar, sender.GetType.Name, "AlphaNumeric", False)
            If Not (isValid) Then
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            ShowMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fax keys go through the same AlphaNumeric rule as the other boxes.
    ''' </summary>
    Private Sub cTxtFax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtFax.KeyPress
        Try
            Dim inputValidator As New clsValidate.CustomValidationRule()
            Dim isValid = inputValidator.Validate(Me, e.KeyChar, sender.GetType.Name, "AlphaNumeric", False)
            If Not (isValid) Then
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            ShowMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Warns only and does not cancel, so focus can still leave. Len counts every character, and
    ''' the key filter allows letters, so "12345" warns while "AB1234" does not.
    ''' </summary>
    Private Sub cTxtAddRegPinCode_Validating(sender As Object, e As CancelEventArgs) Handles cTxtPinCode.Validating
        If Len(cTxtPinCode.Text) < 6 Then
            moCcmTooltip.ShowToolTip(cTxtPinCode, (" Invalid PinCode, PinCode should be minimum 6 digit"), System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
        End If
    End Sub
    Private Sub cTxtPhoneNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtPhoneNo.KeyPress
        Try
            Dim inputValidator As New clsValidate.CustomValidationRule()
            Dim isValid = inputValidator.Validate(Me, e.KeyChar, sender.GetType.Name, "AlphaNumeric", False)
            If Not (isValid) Then
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            ShowMessage(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Like the pin code check, this only warns when fewer than 10 characters are entered; it does
    ''' not block leaving the box.
    ''' </summary>
    Private Sub cTxtPhoneNo_Validating(sender As Object, e As CancelEventArgs) Handles cTxtPhoneNo.Validating
        If (Len(cTxtPhoneNo.Text) < 10) Then
            moCcmTooltip.ShowToolTip(cTxtPhoneNo, (" Invalid PhoneNo, PhoneNo should be minimum 10 digit"), System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
        End If
    End Sub

    ''' <summary>
    ''' Names the role, function group and screen that identify this form for permission checks.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole(CCRS.RoleNameEnum.Cash_Collateral_Deposit_MF.ToString(), _
                           CCRS.FunctionGroupEnum.Dynamic_Setup.ToString(), _
                           CCRS.ScreenNameEnum.CDSL_DEPOSITORY_MASTER.ToString(), Me)
    End Function

    Private Sub cTxtPhoneNo_EditValueChanged(sender As Object, e As EventArgs) Handles cTxtPhoneNo.EditValueChanged

    End Sub
End Class

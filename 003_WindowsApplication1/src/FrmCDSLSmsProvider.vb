' Maintains SMS provider records on a data-entry form: the navigator table moDataTable lists
' providers, and DisplayRecord loads one provider's full row into the text boxes through a query
' built by FrmCDSLSmsProvider_Helper. Toolbar commands arrive through the IZensatroOperation
' members and are forwarded to OnAdd, OnEdit, OnSave, OnDelete, OnBrowse and OnFind. Save and
' delete both run through CallProcedure, which the helper performs and which returns a message for
' the user. Option Compare Text makes the string comparisons in this file case-insensitive.
Option Compare Text

Public Class FrmCDSLSmsProvider

#Region "Declaration"
    Private moLocTrio As LocationTrio = Nothing
    ''' <summary>
    ''' Created in OnInitialise with a reference back to this form; display, browse and navigator
    ''' queries and the save/delete procedure call are all delegated to it, so it must exist before
    ''' any of those run.
    ''' </summary>
    Private moHelper As FrmCDSLSmsProvider_Helper = Nothing
#End Region

    Public Sub New()
        InitializeComponent()
        OnInitialise()
    End Sub

    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        InitializeComponent()
        ' The depository is assigned before OnInitialise, so the helper creation and first
        ' navigator fill happen with it already set.
        AssignCurrentDp(pCurrentDp)
        OnInitialise()
    End Sub

    ''' <summary>
    ''' Lnstr is the zero-based row index into moDataTable; pFirmNo is not read here. The provider
    ''' code at that row filters the sequence-2 display query, and only the first returned row fills
    ''' the controls.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)

        ' Returning on an empty navigator also keeps Rows(Lnstr) from being indexed on a table
        ' with no rows.
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim lcQuery As String
        lcQuery = GetDisplayQuery(2)
        If moDataTable.Rows.Count > 0 Then
            ' Single quotes are doubled for the SQL literal, so a code O'X becomes 'O''X'.
            lcQuery = lcQuery & " where NSMSPROVIDER = '" & moDataTable.Rows(Lnstr).Item("SmsProvider").ToString().Replace("'", "''") & "'"
        End If
        ' Controls are cleared before the lookup, so if no row matches, the form is left blank.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)

        Dim mosubdataTable As DataTable = GetDataTable(lcQuery)

        If mosubdataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
            Dim mnI As Integer = 0

            ntxtProvider.Text = CheckForNull(Of Integer)(mosubdataTable.Rows(mnI).Item("SmsProvider"))
            ctxtLink.Text = CheckForNull(Of String)(mosubdataTable.Rows(mnI).Item("Link"))
            ctxtSender.Text = CheckForNull(Of String)(mosubdataTable.Rows(mnI).Item("Sender"))
            ctxtUserIdCaption.Text = CheckForNull(Of String)(mosubdataTable.Rows(mnI).Item("UserIdCaption"))
            ctxtUserId.Text = CheckForNull(Of String)(mosubdataTable.Rows(mnI).Item("UserId"))
            ctxtPwdCaption.Text = CheckForNull(Of String)(mosubdataTable.Rows(mnI).Item("PasswordCaption"))
            ctxtPwd.Text = CheckForNull(Of String)(mosubdataTable.Rows(mnI).Item("Password"))
            ctxtPhoneNoCaption.Text = CheckForNull(Of String)(mosubdataTable.Rows(mnI).Item("PhoneCaption"))
            ctxtMessageCaption.Text = CheckForNull(Of String)(mosubdataTable.Rows(mnI).Item("MessageCaption"))
            ctxtFlashCaption.Text = CheckForNull(Of String)(mosubdataTable.Rows(mnI).Item("FlashCaption"))

            ' IsFlashSms is held as a string on the helper and turned into a Boolean with CBool,
            ' so the stored value must be something CBool accepts, such as True, False or a
            ' numeric string; anything else throws and goes to CatchOperations.
            moHelper.IsFlashMessage = CheckForNull(Of String)(mosubdataTable.Rows(mnI).Item("IsFlashSms"))
            chkFlashMessage.Checked = CBool(moHelper.IsFlashMessage)

            ' Keeps the grid selection and the navigator position in step with the record just
            ' shown.
            FocusProperRow_GrvAlldata("SmsProvider", ntxtProvider.Text, Nothing, Nothing, Nothing)
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            mosubdataTable.Dispose()
            mosubdataTable = Nothing
        End Try

    End Sub

#Region "Functions Related to this form"

    ''' <summary>
    ''' The helper is created before FillDNFillDisplay, which calls moHelper to build its query.
    ''' </summary>
    Private Sub OnInitialise()
        mnuBarAutomate.mnuParentFrm = frmMenu.mnuCDSLSmsProvider
        moHelper = New FrmCDSLSmsProvider_Helper(Me)
        OnInitialiseChild()
        FillDNFillDisplay()
    End Sub

    Private Sub OnInitialiseChild()

        AssignForEventHandler()
        AssignForCodeExists()
        mbApplyCDSLColIndex = False
        LayCtrlSubFamily.StyleController = StyleController
        ControlInfo.AssignControlInfo(Of CDSLSmsProvider)(Me)


    End Sub

    Private Sub AssignForEventHandler()
        TxtCode = ntxtProvider
    End Sub
    Private Sub AssignForCodeExists()
        ' CheckCodeExist in ValidateOnSave reads these three settings; the table name is one of
        ' two link-qualified names chosen by GetProperValue.
        moCodeExistStruct.CodeColumnName = "NSMSPROVIDER"
        moCodeExistStruct.TableName = GetProperValue("", "tblsmsprovider@cmcdsllink", "tblsmsprovider@cmnsdllink")
        moCodeExistStruct.NameShown = "Sms Provider"
    End Sub

    ''' <summary>
    ''' The helper fills lcReturnMsg with the text to show the user; the Boolean result tells the
    ''' caller whether to carry on.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        Return moHelper.CallProcedure_Helper(lcReturnMsg)

    End Function

    ''' <summary>
    ''' pControl is late-bound, so whatever is passed must expose a Text property; a blank or
    ''' whitespace-only value shows an exclamation tooltip beside that control and fails.
    ''' </summary>
    Private Function ValidateOnSave_Common(pControl As Object, pcMsg As String) As Boolean
        If (pControl.Text.Trim.Equals(String.Empty)) Then
            moCcmTooltip.ShowToolTip(pControl, pcMsg, SystemIcons.Exclamation.ToBitmap,
                                         DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Checks stop at the first failure, so only one tooltip appears at a time, in the order of the
    ''' fields below.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean

        If Not ValidateOnSave_Common(ntxtProvider, "Sms Provider cannot be blank. ") Then
            Return False
        End If


        ' Uses the column, table and caption set in AssignForCodeExists to test the entered
        ' provider code.
        If Not CheckCodeExist(Nothing) Then
            Return False
        End If


        If Not ValidateOnSave_Common(ctxtLink, "Sms Provider link cannot be blank. ") Then
            Return False
        End If

        If Not ValidateOnSave_Common(ctxtUserIdCaption, "User Id Caption cannot be blank. ") Then
            Return False
        End If

        If Not ValidateOnSave_Common(ctxtUserId, "User Id cannot be blank. ") Then
            Return False
        End If

        If Not ValidateOnSave_Common(ctxtPwdCaption, "Password Caption cannot be blank. ") Then
            Return False
        End If

        If Not ValidateOnSave_Common(ctxtPwd, "Password cannot be blank. ") Then
            Return False
        End If

        If Not ValidateOnSave_Common(ctxtPhoneNoCaption, "Phone No Caption cannot be blank. ") Then
            Return False
        End If

        If Not ValidateOnSave_Common(ctxtMessageCaption, "Message Caption cannot be blank. ") Then
            Return False
        End If

        If Not ValidateOnSave_Common(ctxtFlashCaption, "Flash Caption cannot be blank. ") Then
            Return False
        End If

        Return True

    End Function

#Region "Overrided Functions"

    ''' <summary>
    ''' lnQuerySeq picks the query variant: DisplayRecord passes 2 and OnFind passes 3.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return moHelper.GetDisplayQuery_Helper(lnQuerySeq)
    End Function

    ''' <summary>
    ''' Shared by browse and find so both list providers in code order.
    ''' </summary>
    Public Overrides Function GetOrderBy() As String
        Return " order by nsmsprovider "
    End Function

    ''' <summary>
    ''' Re-locates the record by the focused grid row's SmsProvider value.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim lcCode As String
        Dim row_View As DataRow
        row_View = grVWAllData.GetFocusedDataRow()
        lcCode = row_View("SmsProvider").ToString()
        FindIndex(String.Format("SmsProvider ='{0}'", lcCode), Nothing, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        ' SmsProvider is the only key field handed to the navigator fill.
        Dim lsSubFields() As String = {"SmsProvider"}
        Dim lcQueryString As String = moHelper.FillDNFillDisplay_Helper()
        moDisplayRecords(lcQueryString,
            moDataTable, moNavDataTable, lsSubFields, mnuBarAutomate.DNFillDisplay, Me, -1)
    End Sub

    Public Overrides Sub ClearForm(e As KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        ' The grid argument is ignored; Nothing is passed to the shared clear logic.
        MyBase.ClearForm(e, Nothing)
    End Sub

#End Region

#Region "Events"

    Private Sub FrmCDSLSmsProvider_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub

    Private Sub ctxtLink_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtLink.KeyPress
        moCcmValidation.ValidateSpecialChars(e, " ", True, False)
    End Sub

#End Region

#End Region

#Region "General Procedures"

#Region "Button Related"

    ''' <summary>
    ''' msgBoxResult holds the answer to the save confirmation: Yes validates and saves, No skips
    ''' saving and goes straight to CommonAfterOperation, and Cancel does nothing, leaving the
    ''' current entry in place.
    ''' </summary>
    Private Sub OnSave()
        Dim lcReturnMsg As String
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If Not ValidateOnSave() Then
                Exit Sub
            End If

            lcReturnMsg = String.Empty
            ' When the helper reports failure, nothing further runs here and lcReturnMsg is not
            ' shown.
            If Not CallProcedure(lcReturnMsg) Then
                Exit Sub
            End If
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

            CommonAfterOperation(Nothing)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then

            Me.CommonAfterOperation(Nothing)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
        End If

    End Sub
#End Region


#End Region

    Private Sub OnAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ntxtProvider.Focus()
    End Sub

    Private Sub OnBrowse()
        Dim lcSelQuery As String
        lcSelQuery = moHelper.OnBrowse_Helper() + Me.GetOrderBy

        Dim lcCodes() As String


        Dim lFrm As New FrmCommonBrowse()

        With lFrm
            .pcBrowFormCap = "Browse : " & Me.Text
            ' Nine widths, one for each column of the browse query.
            .pcColWidth = "80,80,150,80,100,100,80,80,80"
            .Width = 1000
            .pcBrowQuery = lcSelQuery
            .pcBrowseInputString = "nsmsprovider,cmessagesender,csmsproviderlink,"
            .mbmultivalue = True
            ' The handler is attached only while the dialog is open and removed after it closes,
            ' so it does not outlive the browse form.
            AddHandler lFrm.grconBrowse.DataSourceChanged, AddressOf Me.grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)
            ' Nothing means the dialog returned no selection, so the current record stays as it
            ' is.
            If .pcBrowRetString Is Nothing Then

            Else

                ' The returned string is comma-separated with the provider code first; "5,..."
                ' yields the filter SmsProvider = '5'.
                lcCodes = Split(lFrm.pcBrowRetString, ",")
                If lcCodes.Count > 0 Then

                    Dim lcFindFilter As String = " SmsProvider = '" & lcCodes(0) & "'"
                    FindIndex(lcFindFilter, Nothing, True, False)
                End If
            End If
            RemoveHandler lFrm.grconBrowse.DataSourceChanged, AddressOf Me.grConFirmDetails_DataSourceChanged
            lFrm.Dispose()
            lFrm = Nothing
        End With
    End Sub


    Private Sub OnFind()

        Dim lcSearchQuery As String
        Dim lcCodes() As String
        lcSearchQuery = GetDisplayQuery(3)
        Dim lFrmSearch As New frmCommonSearch
        lFrmSearch.pcSearchFormCap = "Find :" & Me.Text

        With lFrmSearch
            .pcColWidth = "80,80,150,80,80,80"
            .Height = 348
            .Width = 850
            .SearchSQL = lcSearchQuery
            .OrderBy = GetOrderBy()
            ' Each entry is caption§column, with entries separated by ¥.
            .SearchFiledsList = String.Concat("LD-SMS Provider§nsmsprovider¥",
                                              "LD-SMS Provider Link§csmsproviderlink¥",
                                              "LD-SMS Sender§cmessagesender¥",
                                              "LD-UserId Caption§UserIdCaption¥",
                                              "LD-UserId§UserId¥",
                                              "LD-Password Caption§PasswordCaption")
            AddHandler lFrmSearch.grConSearch.DataSourceChanged, AddressOf Me.grConFirmDetails_DataSourceChanged
            .ShowDialog(Me)
        End With

        lcCodes = Split(lFrmSearch.pcSearchRetString, "¥")

        ' Only when the result has at least one ¥ separator is the first part taken as the
        ' provider code.
        If lcCodes.Count > 1 Then

            Dim lcFindFilter As String = " SmsProvider = '" & lcCodes(0) & "'"
            FindIndex(lcFindFilter, Nothing, True, False)
        End If


        RemoveHandler lFrmSearch.grConSearch.DataSourceChanged, AddressOf Me.grConFirmDetails_DataSourceChanged
        lFrmSearch.Dispose()
        lFrmSearch = Nothing
    End Sub

    Private Sub OnDelete()
        Dim lcReturnMsg As String
        lcReturnMsg = String.Empty
        ' CommonAfterOperation runs only when the helper reports success.
        If CallProcedure(lcReturnMsg) Then
            CommonAfterOperation(Nothing)
        End If

        ' Any message the helper supplied is shown whether or not the delete succeeded.
        If Not lcReturnMsg.Equals(String.Empty) Then
            ZensatroShowMessage(lcReturnMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If

    End Sub
    Private Sub OnEdit()

        ' The provider code is the record key, so it is locked during editing and focus moves to
        ' the sender field.
        ntxtProvider.Enabled = False
        ctxtSender.Focus()

    End Sub

#Region "IZensatroOperation"
    ''' <summary>
    ''' Each interface member forwards the matching toolbar command to its On... routine.
    ''' </summary>
    Private Sub frmSave() Implements IZensatroOperation.frmSave
        OnSave()
    End Sub

    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        OnAdd()
    End Sub

    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub

    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        OnDelete()
    End Sub

    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        OnEdit()
    End Sub

    Private Sub frmFind() Implements IZensatroOperation.frmFind
        OnFind()
    End Sub

    Private Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Private Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub
    Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' The three names are the permission keys for add, edit and delete on this form.
        Return New CCMService.CCMRole("cdslSmsProviderAdd", "cdslSmsProviderEdit", "cdslSmsProviderDel", Me)
    End Function

#End Region
End Class

' Maintains courier master records in one form for whichever depository is current; several
' settings are picked through GetProperValue, which is given candidates in LD, CDSL, NSDL order.
' Both constructors run InitialiseCDSLCourierform, which builds the CourierMasterBL helper and the
' LocationTrio city/state/country editors, then loads the navigation list. Toolbar commands arrive
' through the IZensatroOperation frm* methods and forward to the On* methods. Save and delete pass
' through CheckDataValidation to CourierMasterBL.AfterUpdateQuery and finish with
' CommonAfterOperation. DisplayRecord takes a record's code from moDataTable, fetches its details
' with a mode-2 query and fills the editors.
Imports TORVEDOR.clsCDSLMasterdetails
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports TORVEDOR
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Public Class FrmCDSLCourierMaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation
    Implements IOperationRole

#Region "Class Level Variable Declaration"
    ''' <summary>
    ''' Builds every query string here through getCDSLCourierMaster. The mode argument is 1 for
    ''' GetDisplayQuery(3), 2 for other displays and for single-record detail, and 3 for the
    ''' navigation list.
    ''' </summary>
    Private moCDSLMasterdetails As New clsCDSLMasterdetails
    ''' <summary>
    ''' Stays Nothing until InitialiseCDSLCourierform creates it, so browse, find, save and delete
    ''' must not run before initialisation.
    ''' </summary>
    Private moCourierMaster As CourierMasterBL = Nothing
    ''' <summary>
    ''' Replaced by a new LocationTrio on every initialisation, so handlers and length limits are
    ''' applied to it again each time.
    ''' </summary>
    Public moLocCombo As LocationTrio = Nothing
#End Region

    Public Sub New()
        InitializeComponent()
        InitialiseCDSLCourierform()
    End Sub

    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)
        InitializeComponent()
        ' The depository is assigned before initialisation so that initialisation already sees it.
        AssignCurrentDp(pCurrentDp)
        InitialiseCDSLCourierform()
    End Sub

    Private Sub FrmCDSLCourierMaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    Private Sub ctxtEmailId_InvalidValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles ctxtEmailId.InvalidValue
        ' Ignore keeps the entered text without the editor's own error display; the form's tooltip
        ' is shown instead.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.Ignore
        moCcmTooltip.ShowToolTip(ctxtEmailId, invalidEmailIdErrorMsg, Nothing, ToolTipLocation.LeftCenter, False)
    End Sub

    ''' <summary>
    ''' Attached at runtime in AddOnPreviewKeyDownFucntionality because the country editor belongs
    ''' to LocationTrio. Plain Tab leaves country for tab page 1 and the contact name item.
    ''' BeginInvoke defers focusing until the tab switch and key handling have finished.
    ''' </summary>
    Private Sub txtCountry_PreviewKeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PreviewKeyDownEventArgs)
        If eventArgs.Shift = False AndAlso eventArgs.KeyCode.Equals(Keys.Tab) Then
            TabbedCtrlOtherInfo.SelectedTabPageIndex = 1
            BeginInvoke(New MethodInvoker(Sub() LayCtrlCourier.FocusHelper.FocusElement(layCtrlItemContName, False)))
        End If

    End Sub

    Private Sub ctxtContactPerson_PreviewKeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ctxtContactPerson.PreviewKeyDown
        ' Mirror of the country handler: Shift+Tab from contact person goes back to tab page 0 and
        ' the country item.
        If eventArgs.Shift AndAlso eventArgs.KeyCode.Equals(Keys.Tab) Then
            TabbedCtrlOtherInfo.SelectedTabPageIndex = 0
            BeginInvoke(New MethodInvoker(Sub() LayCtrlCourier.FocusHelper.FocusElement(layitemCountry, False)))
        End If
    End Sub

    Private Sub ctxtContact_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles ctxtContactPerDesg.KeyPress, ctxtContactPerson.KeyPress
        ' Both contact fields share one character filter, applied to the key event through
        ' moCcmValidation.
        Dim lbValid As Boolean = moCcmValidation.ValidateCharacter(eventArgs, True, True)
    End Sub

    ''' <summary>
    ''' Lnstr is a row index into moDataTable. With Lnstr 0 the first row's code is used to fetch
    ''' that courier's details.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        ' With no rows there is no code to look up, so the current editor contents are kept.
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim lcString As String = GetDisplayQuery(1)
        If moDataTable.Rows.Count > 0 Then
            Dim lcCode As Object = moDataTable.Rows(Lnstr)(C_ColCDSLCRMRCRSName)
            lcString = moCDSLMasterdetails.getCDSLCourierMaster(LdComm.gActiveUserID, 2, CStr(lcCode), gdatViewDate)
        End If
        Dim rsDt As DataTable = LdComm.LD_GetDataTable(lcString, gdatViewDate)
        ' If the detail query finds nothing, the method exits before clearing, so the editors keep
        ' the previous record.
        If rsDt.Rows.Count = 0 Then Exit Sub
        Try
            ' Editors are cleared before being filled from the first detail row.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            Dim ibirec As Integer = 0
            ctxtCode.Text = cNullChk(Of String)(moDataTable.Rows(Lnstr)(C_ColCDSLCRMRCRSName))
            ctxtName.Text = cNullChk(Of String)(rsDt.Rows(ibirec)(C_ColCDSLCOURNAME))
            ctxtAdd1.Text = cNullChk(Of String)(rsDt.Rows(ibirec)(C_ColCDSLCOURCONADD1))
            ctxtAdd2.Text = cNullChk(Of String)(rsDt.Rows(ibirec)(C_ColCDSLCOURCONADD2))
            ctxtAdd3.Text = cNullChk(Of String)(rsDt.Rows(ibirec)(C_ColCDSLCOURCONADD3))
            ntxtPincode.Text = cNullChk(Of String)(rsDt.Rows(ibirec)(C_ColCDSLCOURCONPIN))
            moLocCombo.TxtEditCity.Text = cNullChk(Of String)(rsDt.Rows(ibirec)(C_ColCDSLCOURCONCITY1))
            moLocCombo.TxtEditState.Text = cNullChk(Of String)(rsDt.Rows(ibirec)(C_ColCDSLCOURCONSTATE1))
            moLocCombo.TxtEditCountry.Text = cNullChk(Of String)(rsDt.Rows(ibirec)(C_ColCDSLCOURCONCNTRYCD1))
            ntxtPhone1.Text = cNullChk(Of String)(rsDt.Rows(ibirec)(C_ColCDSLCOURCONPHO1))
            ntxtPhone2.Text = cNullChk(Of String)(rsDt.Rows(ibirec)(C_ColCDSLCOURCONPHO2))
            ntxtFax.Text = cNullChk(Of String)(rsDt.Rows(ibirec)(C_ColCDSLCOURCONFAX))
            ctxtEmailId.Text = cNullChk(Of String)(rsDt.Rows(ibirec)(C_ColCDSLCOURCONEMAILID))
            ctxtContactPerson.Text = cNullChk(Of String)(rsDt.Rows(ibirec)(C_ColCDSLCOURCONPERSON))
            ctxtContactPerDesg.Text = cNullChk(Of String)(rsDt.Rows(ibirec)(C_ColCDSLCOURCONDESG))
            ' Keeps the grid focus and the navigator position on the record now shown.
            FocusProperRow_GrvAlldata(C_ColCDSLCRMRCRSName, ctxtCode.Text, Nothing, Nothing, Nothing)
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            LdComm.ZENSATRO_ErrMesg(ex, Me)
        Finally
            ' The detail table is disposed on both the success and the error path.
            rsDt.Dispose() : rsDt = Nothing
        End Try
    End Sub

    Private Sub assignEditablefields()
        ' Points the base form's code and name fields at this form's editors.
        TxtCode = ctxtCode : TxtName = ctxtName
    End Sub


    Private Sub FillDataDefainitions()
        moCodeExistStruct.CodeColumnName = C_ColCDSLCRMRCRSName
        ' The table name is the courier table plus a suffix chosen by GetProperValue from an empty
        ' string, gTblRPTDETAILS or gTblRptTempDetails.
        moCodeExistStruct.TableName = C_TblCDSLMSTCOURIER & GetProperValue("", gTblRPTDETAILS, gTblRptTempDetails)
        moCodeExistStruct.NameShown = "Code"
    End Sub

    ''' <summary>
    ''' Called from both constructors and from ChangeCurrentDp. moLocCombo must be created before
    ''' AssignLocationMaxLength and InitialiseControlModifications, which use its editors. The
    ''' navigation list is loaded last, after all setup. Any error is reported instead of thrown.
    ''' </summary>
    Private Sub InitialiseCDSLCourierform()
        Try
            mbApplyCDSLColIndex = False
            moCourierMaster = New CourierMasterBL(Me)
            Dim lceDepos As CCMDPBase.Depository = CType(GetProperValue(CCMDPBase.Depository.LD, CCMDPBase.Depository.CDSL, CCMDPBase.Depository.NSDL), CCMDPBase.Depository)
            moLocCombo = New LocationTrio(LayCtrlCourier, layitemCity, layitemState, layitemCountry, lceDepos, Nothing)
            AssignLocationMaxLength()
            ' The parent menu item is Nothing for the first candidate, otherwise the CDSL or NSDL
            ' courier menu button.
            mnuBarAutomate.mnuParentFrm = CType(GetProperValue(Nothing, My.Forms.FrmMain.mnuCDSLCourierMaster, My.Forms.FrmMain.mnuNSDLCourierMaster), BarButtonItem)
            InitialiseControlModifications()
            FillDNFillDisplay()

        Catch ex As Exception
            LdComm.ZENSATRO_ErrMesg(ex, Me)
        End Try

    End Sub

    Private Sub InitialiseControlModifications()
        LayCtrlCourier.StyleController = StyleController
        InvokeInitialisationsOnControls(Of CDSLCourierMaster)(Me)
        TabbedCtrlOtherInfo.SelectedTabPageIndex = 0
        AddOnPreviewKeyDownFucntionality()
    End Sub

    ''' <summary>
    ''' Keep these limits in step with the 25-character checks in IsValidCode.
    ''' </summary>
    Private Sub AssignLocationMaxLength()
        moLocCombo.TxtEditCity.Properties.MaxLength = 25
        moLocCombo.TxtEditCountry.Properties.MaxLength = 25
        moLocCombo.TxtEditState.Properties.MaxLength = 25
    End Sub

    Private Sub AddOnPreviewKeyDownFucntionality()
        ' Must run after moLocCombo is recreated, because the handler is bound to that instance's
        ' country editor.
        If moLocCombo.TxtEditCountry IsNot Nothing Then AddHandler moLocCombo.TxtEditCountry.PreviewKeyDown, AddressOf txtCountry_PreviewKeyDown
    End Sub

    Private Sub AttachCountryPreviewKeyDown()
        If moLocCombo.TxtEditCountry IsNot Nothing Then AddHandler moLocCombo.TxtEditCountry.PreviewKeyDown, AddressOf txtCountry_PreviewKeyDown
    End Sub

    ''' <summary>
    ''' Callers pass an empty string by reference and afterwards show any text left in it as a
    ''' message. True lets the caller go on to CommonAfterOperation.
    ''' </summary>
    Private Function CheckDataValidation(ByRef lcSqlquery As String) As Boolean
        Return moCourierMaster.AfterUpdateQuery(lcSqlquery)
    End Function

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, which gets a tooltip on the field
    ''' at fault. The order is code prefix, blank code, code existence, name, email, address,
    ''' city/state/country length, then pincode. A code of spaces trims to empty and gets "Code
    ''' Cannot Be Empty".
    ''' </summary>
    Private Function IsValidCode() As Boolean
        If ctxtCode.Text.StartsWith(ZSeriesCharNoEdit) Then
            moCcmTooltip.ShowToolTip(ctxtCode, "Code Already Exist", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If ctxtCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtCode, "Code Cannot Be Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        End If
        ' A failed existence check returns without a tooltip from this method.
        If CheckCodeExist(Nothing) = False Then
            Return False
        End If

        If ctxtName.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtName, "Customer Name Cannot Be empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf ctxtName.Text.StartsWith(ZSeriesCharNoEdit) Then
            moCcmTooltip.ShowToolTip(ctxtName, "Customer Name Already Exist", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If EmailIdvalidation(ctxtEmailId.Text.Trim) = False Then
            moCcmTooltip.ShowToolTip(ctxtEmailId, invalidEmailIdErrorMsg, System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) = False Then
            Return False
        ElseIf moLocCombo.TxtEditCity.Text.Trim.Length > 25 Then
            moCcmTooltip.ShowToolTip(moLocCombo.TxtEditCity, "City cannot be more than 25.", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf moLocCombo.TxtEditState.Text.Trim.Length > 25 Then
            moCcmTooltip.ShowToolTip(moLocCombo.TxtEditState, "State cannot be more than 25.", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf moLocCombo.TxtEditCountry.Text.Trim.Length > 25 Then
            moCcmTooltip.ShowToolTip(moLocCombo.TxtEditCountry, "Country cannot be more than 25.", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf PinCodeValidation(ntxtPincode) = False Then
            ' On a pincode failure, tab page 0 is shown so the user can see the address fields.
            TabbedCtrlOtherInfo.SelectedTabPageIndex = 0
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Only 3 maps to query mode 1; every other value, including the default 2, maps to mode 2 with
    ''' an empty code.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        If lnQuerySeq = 3 Then
            Return moCDSLMasterdetails.getCDSLCourierMaster(LdComm.gActiveUserID, 1, "", gdatViewDate)
        End If
        Return moCDSLMasterdetails.getCDSLCourierMaster(LdComm.gActiveUserID, 2, "", gdatViewDate)
    End Function


    Public Overrides Function GetOrderBy() As String
        Return Nothing
    End Function

    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim focusedRow As DataRow = grVWAllData.GetFocusedDataRow()
        ' The focused row's code becomes a filter such as column='ABC' that FindIndex uses to
        ' locate the record.
        Dim lcCode As String = focusedRow(C_ColCDSLCRMRCRSName).ToString()
        FindIndex(String.Format(C_ColCDSLCRMRCRSName & "='{0}'", lcCode), Nothing, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        Dim sql As String = moCDSLMasterdetails.getCDSLCourierMaster(LdComm.gActiveUserID, 3, "", gdatViewDate)

        ' Navigation entries are keyed on the courier code column.
        FillDNFillDisplay(sql, New String() {C_ColCDSLCRMRCRSName}, Nothing, gdatViewDate)
    End Sub

    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.ClearForm(e, Nothing)
        ' The cast requires e to be a CcmKeyEventArgs. Ctrl+Alt+Backspace also returns to the
        ' first tab.
        If CType(e, CcmKeyEventArgs).mbCtrlAltBackSpace Then
            TabbedCtrlOtherInfo.SelectedTabPageIndex = 0
        End If
    End Sub

    Public Sub OnAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtCode.Focus()
    End Sub

    Public Sub OnBrowse()
        moCourierMaster.Browse()
    End Sub

    Public Sub OnFind()
        moCourierMaster.Find()
    End Sub

    Public Sub OnDelete()
        Dim lcError As String = String.Empty
        ' Any message returned is shown whether or not the operation succeeded.
        If CheckDataValidation(lcError) Then
            CommonAfterOperation(Nothing)
        End If
        If lcError.Equals(String.Empty) = False Then
            LdComm.LD_MessageBox(lcError, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub

    Public Sub OnSave()
        ' msgBoxResult comes from the menu's confirmation. Yes validates and saves, No discards
        ' through CommonAfterOperation, and any other answer leaves the form in edit.
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then
            If IsValidCode() = False Then
                Exit Sub
            End If
            Dim lcError As String = String.Empty
            If CheckDataValidation(lcError) Then
                ' An empty message means success, so the standard saved confirmation is shown
                ' instead.
                LdComm.LD_MessageBox(IIf(lcError.Equals(String.Empty), FrmLDMessageSavedConfirmation, lcError), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                CommonAfterOperation(Nothing)
            End If
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(Nothing)
        End If
    End Sub

    Public Sub OnEdit()
        ' The code is locked during edit so an existing record's key cannot change.
        ctxtCode.Enabled = False
        ctxtName.Focus()
    End Sub

    Public Sub OnExcel()

    End Sub

    Public Sub OnRefresh()

    End Sub

    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        OnAdd()
    End Sub

    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub

    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        OnDelete()
    End Sub

    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        OnEdit()
    End Sub

    Public Sub frmExcel() Implements IZensatroOperation.frmExcel
        OnExcel()
    End Sub

    Public Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub


    Public Sub frmFind() Implements IZensatroOperation.frmFind
        OnFind()
    End Sub

    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Public Sub frmSave() Implements IZensatroOperation.frmSave
        OnSave()
    End Sub

    Public Sub AssignRequiredDp()
        ' Each assignment registers one depository: LD points to a separate form type, while CDSL
        ' and NSDL point to this instance with their captions.
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.LD, GetType(FrmLDCourierMaster), "")
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me, "COURIER MASTER")
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me, "NSDL COURIER MASTER")
    End Sub

    Public Sub ChangeCurrentDp()
        ' Re-running the full initialisation rebuilds the helper, location editors, menu link and
        ' navigation list for the new depository.
        InitialiseCDSLCourierform()
    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Dim loRole As CCMRole = Nothing
        ' CDSL and NSDL get the same role; any other depository yields Nothing.
        If CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
            loRole = New CCMRole("COURIERMST", "Courier Master", "DefineCourierMaster", Me)
        ElseIf CurrentDp.Equals(CCMDPBase.Depository.NSDL) Then
            loRole = New CCMRole("COURIERMST", "Courier Master", "DefineCourierMaster", Me)
        End If
        Return loRole
    End Function
End Class

' Edits one depository company master record on a two-page tabbed form. FormIni builds the
' city/state location editors, then wires key controls, the code-exist lookup and Tab handling,
' and fills the navigator. DisplayRecord loads the row selected in moDataTable into the editors,
' moveFirstToDetail checks the required fields, and GetInsertStatement packs the editor values for
' the insert command. LnStateControlNo is shared between DisplayRecord, which sets it, and
' GetInsertStatement, which reads it. Option Compare Text makes string comparisons such as mCucat
' = "Add" case-insensitive.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports System.Data.OleDb
Imports ZensatroUI.CCmFunction
Imports CCMService.Entity

Partial Public Class FrmCDSLCompany

#Region " Page Level Declaration "
    Inherits FrmCDSLBase
    Implements IZensatroOperation
    ' State Control No
    Private Property LnStateControlNo As Integer
        Set(value As Integer)
            mnStateControlNo = value
        End Set
        Get
            ' In Add mode the getter also overwrites the stored value with zero, so a new record
            ' never carries the control number of the last displayed record.
            mnStateControlNo = IIf(mCucat = "Add", 0, mnStateControlNo)
            Return mnStateControlNo
        End Get
    End Property
#End Region

#Region " Form Event "

    Private Sub FrmCDSLCompany_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub

#End Region

#Region " Control Events "
    Private Sub ctxtPanNo_EmailId_InvalidValue(sender As Object, e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles ctxtEmailId.InvalidValue, ctxtPanNo.InvalidValue
        ' Ignore stops the editor's own invalid-value error; the tooltip below, chosen by which
        ' editor raised the event, is shown instead.
        e.ExceptionMode = ExceptionMode.Ignore
        If sender.Equals(ctxtPanNo) Then
            moCcmTooltip.ShowToolTip(ctxtPanNo, PAN_NO_INVALID, Nothing, ToolTipLocation.LeftCenter, False)
        ElseIf sender.Equals(ctxtEmailId) Then
            moCcmTooltip.ShowToolTip(ctxtEmailId, E_MAIL, Nothing, ToolTipLocation.LeftCenter, False)
        End If
    End Sub
    Private Sub HandleTextPreviewKeyDownTab(sender As Object, e As PreviewKeyDownEventArgs)
        ' Attached to the State editor, the last field on page 0: a forward Tab opens page 1, and
        ' BeginInvoke delays the focus change until the current key event has finished, so the
        ' normal Tab move does not override it.
        If e.Shift = False AndAlso e.KeyCode.Equals(Keys.Tab) Then
            CType(TabbedCtrlOtherInfo, DevExpress.XtraLayout.TabbedGroup).SelectedTabPageIndex = 1
            BeginInvoke(New MethodInvoker(Sub() mnuBarAutomate.Focus()))
        End If
    End Sub
    Private Sub ctxtSebiNo_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ctxtSebiNo.PreviewKeyDown
        ' Shift+Tab from Sebi No goes back to page 0, with the same deferred focus change as the
        ' forward case.
        If e.Shift AndAlso e.KeyCode.Equals(Keys.Tab) Then
            CType(TabbedCtrlOtherInfo, DevExpress.XtraLayout.TabbedGroup).SelectedTabPageIndex = 0
            BeginInvoke(New MethodInvoker(AddressOf SetFocusOnPreviousTab))
        End If
    End Sub
    Private Sub ctxtSebiNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtSebiNo.KeyPress
        ' The key is rejected only when all three validators refuse it, so a character that any
        ' one of them accepts gets through; And (not AndAlso) runs all three each time.
        If Not moCcmValidation.ValidateSpecialChars(e, Space(1L), False, True) And Not moCcmValidation.ValidateCharacter(e, False, True) And Not moCcmValidation.ValidateNumber(e, False, True) Then
            e.Handled = True
        End If
    End Sub
#End Region 'Control Events

#Region " On Form Control Events"

#Region " On Form ReFresh Events "
    ''' <summary>
    ''' Lnstr is the row index in moDataTable of the record to show. An empty list leaves the form
    ''' unchanged.
    ''' </summary>
    Public Sub DisplayRecord(Optional Lnstr As Integer = 0, Optional pFirmNo As String = Nothing)
        Dim LoDataTable As System.Data.DataTable
        Dim LcSQLQuery As String
        Dim LsPrimKeyValue As Object
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        LcSQLQuery = GetDisplayQuery()
        If moDataTable.Rows.Count > 0 Then
            ' The key comes from the list table at row Lnstr and drives a detail query. This read
            ' happens before the Try, so a bad index is not caught here.
            LsPrimKeyValue = moDataTable.Rows(Lnstr)(mCsPrimkey)
            LcSQLQuery = clsCDSLCompany.getCDSLCompany(sCDSLCompTable, 2, LsPrimKeyValue, ccmMaster)
        End If
        LoDataTable = ExecuteQuery(LcSQLQuery, ccmMaster)
        If LoDataTable.Rows.Count = 0 Then Exit Sub
        ' Set All Fields of Form to Delete according to Current Row
        Try
            ' Clears every control first, so a field missing from the detail row does not keep the
            ' previous record's value.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            Dim LnRowIndex As Integer = 0

            With LoDataTable
                ' The Id is taken from the list row rather than the detail row, because it is the
                ' key the detail query was built from.
                ntxtDpId.Text = GetDbValue(Of String)(moDataTable.Rows(Lnstr)(mCsPrimkey))
                ctxtCompName.Text = GetDbValue(Of String)(.Rows(LnRowIndex)("Company_Name"))
                ctxtAdd1.Text = GetDbValue(Of String)(.Rows(LnRowIndex)("add1"))
                ctxtAdd2.Text = GetDbValue(Of String)(.Rows(LnRowIndex)("add2"))
                ctxtAdd3.Text = GetDbValue(Of String)(.Rows(LnRowIndex)("add3"))
                ntxtPincode.Text = GetDbValue(Of String)(.Rows(LnRowIndex)("zip_code"))
                moLocCombo.TxtEditCity.Text = GetDbValue(Of String)(.Rows(LnRowIndex)("CITY"))
                moLocCombo.TxtEditState.Text = GetDbValue(Of String)(.Rows(LnRowIndex)("state"))
                ntxtPhone.Text = GetDbValue(Of String)(.Rows(LnRowIndex)("Phone"))
                ntxtFax.Text = GetDbValue(Of String)(.Rows(LnRowIndex)("fax"))
                ctxtEmailId.Text = GetDbValue(Of String)(.Rows(LnRowIndex)("e_mail"))
                ctxtSebiNo.Text = GetDbValue(Of String)(.Rows(LnRowIndex)("sebi_no"))
                ctxtPanNo.Text = GetDbValue(Of String)(.Rows(LnRowIndex)("pan_no"))
                ctxtRegistrationNo.Text = GetDbValue(Of String)(.Rows(LnRowIndex)("Reg_NO"))
                dteRegistrationDate.EditValue = GetDbValue(Of DateTime)(.Rows(LnRowIndex)("Reg_DATE"))
                ctxtWebSite.Text = GetDbValue(Of String)(.Rows(LnRowIndex)("web_site"))
                ' The column is read as a String and converted to Integer on assignment to the
                ' property. A failed conversion is caught by the Catch below.
                LnStateControlNo = GetDbValue(Of String)(.Rows(LnRowIndex)("state_control_no"))
                ' Keeps the grid's focused row and the navigator position in step with the record
                ' now on screen.
                FocusProperRow_GrvAlldata(mCsPrimkey, ntxtDpId.Text, Nothing, Nothing, Nothing)
                mnuBarAutomate.DNFillDisplay.Position = Lnstr
            End With
        Catch exp As Exception
            ExceptionError(exp, Me)
        Finally
            ' The detail table is disposed in Finally, so it is released even when filling the
            ' editors throws.
            LoDataTable.Dispose()
            LoDataTable = Nothing
        End Try
    End Sub
#End Region

#End Region

#Region " Voids and Functions "

    Private Sub FormIni()
        Try
            mbApplyCDSLColIndex = False
            ' The location editors must exist before SetTextBoxLength and default_TabKeyHandling,
            ' which both use them.
            moLocCombo = New LocationTrio(LayCtrlCourier, layitemCity, layitemState, Nothing, CCMDPBase.Depository.CDSL, Nothing)
            SetTextBoxLength()
            mnuBarAutomate.mnuParentFrm = My.Forms.FrmMain.mnuCDSLComp
            InitialiseForm()
            FillDNFillDisplay()
        Catch ex As Exception
            ExceptionError(ex, Me)
        End Try
    End Sub

    Private Sub InitialiseForm()
        SetPrimaryKeyCriteria()
        SetControlValue()
        LayCtrlCourier.StyleController = StyleController
        mCcmApplyNextFocus.ApplyNextFocusHelppro(Of CDSLCompanyMaster, CDSLCompanyMaster_Help)(Me)
        CType(TabbedCtrlOtherInfo, DevExpress.XtraLayout.TabbedGroup).SelectedTabPageIndex = 0
        default_TabKeyHandling()
    End Sub

    Private Sub SetPrimaryKeyCriteria()
        ' Tells the shared code and name checks which editors hold the code and the name.
        TxtCode = ntxtDpId
        TxtName = ctxtCompName
    End Sub

    Private Sub SetControlValue()
        moCodeExistStruct.CodeColumnName = "DP_Id"
        ' Property to set the Table Name in check Code And Exist Function
        moCodeExistStruct.TableName = IIf(GetDBLinkName() = "NSDL", clsCDSLCompany.NSDLTABLENAME & GetDBLinkName() & clsCDSLCompany.CDSLTABLEJOIN, clsCDSLCompany.TABLENAME & GetDBLinkName())
        ' Property to set the Field Name in check Code And Exist Function as visible
        moCodeExistStruct.NameShown = "Company"
    End Sub

    Private Sub SetTextBoxLength()
        moLocCombo.TxtEditCity.Properties.MaxLength = 20
        moLocCombo.TxtEditState.Properties.MaxLength = 25
    End Sub

    Private Sub default_TabKeyHandling()
        If Not moLocCombo.TxtEditState Is Nothing Then AddHandler moLocCombo.TxtEditState.PreviewKeyDown, AddressOf HandleTextPreviewKeyDownTab
    End Sub

    Private Sub PostSaveDeleteProcess()
        If Not moLocCombo.TxtEditState Is Nothing Then AddHandler moLocCombo.TxtEditState.PreviewKeyDown, AddressOf HandleTextPreviewKeyDownTab
    End Sub

    ''' <summary>
    ''' On success, pcSavedSqlStr receives the saved SQL text and the function returns True. On
    ''' failure, pcSavedSqlStr receives the message that was shown and the function returns False.
    ''' </summary>
    Private Function GetInsertStatement(ByRef pcSavedSqlStr As String) As Boolean

        Dim LarrFields As ArrayList
        Dim LObjResult As Object

        LarrFields = New ArrayList
        With LarrFields
            ' Each entry is a column name joined directly to its value with no separator; for
            ' example, "DP_Id" and 12 give "DP_Id12".
            .Add(mCSMASTERCODE)
            .Add(mCSMASTERLEVEL & "_Control_no" & LnStateControlNo)
            .Add(mCSMASTERLEVEL & "_cucat" & mCucat)
            .Add("DP_Id" & ntxtDpId.Text)
            .Add("Company_Name" & ctxtCompName.Text)
            .Add("add1" & ctxtAdd1.Text)
            .Add("add2" & ctxtAdd2.Text)
            .Add("add3" & ctxtAdd3.Text)
            .Add("City" & moLocCombo.TxtEditCity.Text)
            .Add("state" & moLocCombo.TxtEditState.Text)
            .Add("zip_code" & ntxtPincode.Text) 'zip Code
            .Add("Phone" & ntxtPhone.Text.Trim())
            .Add("Fax" & ntxtFax.Text.Trim())
            .Add("e_mail" & ctxtEmailId.Text.Trim())
            .Add("sebi_no" & ctxtSebiNo.Text.Trim())
            .Add("pan_no" & ctxtPanNo.Text.Trim())
            .Add("Reg_No" & ctxtRegistrationNo.Text.Trim())
            ' Uses the date editor's display Text rather than EditValue, so the value follows the
            ' editor's display format.
            .Add("Reg_Date" & dteRegistrationDate.Text)
            .Add("Web_site" & ctxtWebSite.Text.Trim())
        End With


        LObjResult = objInsertCommand.perform_InsertCommand_Recordset(mCSMASTERTABLE, LarrFields, goCcmConnection, goCcmTransaction, gsLoginUser(0), 1)
        ' A result that starts with "99" means success; the rest, trimmed, is the SQL that was
        ' saved. Any other result is shown to the user as a message.
        If LObjResult.Substring(0, 2) = "99" Then
            pcSavedSqlStr = LObjResult.Substring(2, LObjResult.Length - 2).Trim()
        Else
            pcSavedSqlStr = LObjResult
            ShowMessageBox(pcSavedSqlStr, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If

        Return True

    End Function

    Private Function CheckEmptyField(ByVal poControl As Object, ByVal pcMessage As String) As Boolean
        ' Convert.ToString turns a Nothing EditValue into an empty string, so null and
        ' whitespace-only values both count as empty and get a tooltip.
        If Convert.ToString(poControl.EditValue).Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(poControl, pcMessage, SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks fields in tab order and stops at the first failure, so the user sees one message at a
    ''' time. Address fields open page 0, and PAN opens page 1 and takes focus. The e-mail check
    ''' shows its tooltip without changing the page.
    ''' </summary>
    Private Function moveFirstToDetail() As Boolean
        If CheckEmptyField(ntxtDpId, LBL_Company_IdRqd) = False Then Return False
        ' The code-exist check runs right after the Id is known to be non-empty, before any other
        ' field is checked.
        If CheckCodeExist(Nothing) = False Then Return False
        If CheckEmptyField(ctxtCompName, LBL_Company_NameRqd) = False Then Return False
        If EMailValidation(ctxtEmailId.Text.Trim()) = False Then
            moCcmTooltip.ShowToolTip(ctxtEmailId, E_MAIL, SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If CheckEmptyField(ctxtAdd1, LBL_Address1Rqd) = False Then
            CType(TabbedCtrlOtherInfo, DevExpress.XtraLayout.TabbedGroup).SelectedTabPageIndex = 0
            Return False
        End If
        If CheckEmptyField(moLocCombo.TxtEditCity, LBL_City_Rqd) = False Then
            CType(TabbedCtrlOtherInfo, DevExpress.XtraLayout.TabbedGroup).SelectedTabPageIndex = 0
            Return False
        End If
        If CheckEmptyField(ntxtPincode, LBL_PINCODE_Rqd) = False Then
            CType(TabbedCtrlOtherInfo, DevExpress.XtraLayout.TabbedGroup).SelectedTabPageIndex = 0
            Return False
        End If
        ' Runs only after the empty check above has passed, so PinCodeValidation only sees a
        ' non-empty value.
        If Not PinCodeValidation(ntxtPincode) Then
            CType(TabbedCtrlOtherInfo, DevExpress.XtraLayout.TabbedGroup).SelectedTabPageIndex = 0
            Return False
        End If
        If CheckEmptyField(moLocCombo.TxtEditState, LBL_State_Rqd) = False Then
            CType(TabbedCtrlOtherInfo, DevExpress.XtraLayout.TabbedGroup).SelectedTabPageIndex = 0
            Return False
        End If


        If CheckEmptyField(ctxtPanNo, LBL_PAN_Rqd) = False Then
            CType(TabbedCtrlOtherInfo, DevExpress.XtraLayout.TabbedGroup).SelectedTabPageIndex = 1
            ctxtPanNo.Focus()
            Return False
        End If

        Return True
    End Function

#End Region


End Class

' Code-behind for an NSDL company master form. It loads one selected company's details from a
' query into the editors, checks edited values through a data-source check, and steers keyboard
' focus between two tab pages. FormInitialization builds the location combo first, because the
' length limits and State key handler that follow both use it. DisplayRecord fills mcCodeValue,
' and ValidateDataSources later sends it back as code_value. Option Compare Text makes VB's =
' string comparisons here ignore case, including the "CLIENT" and "Checked" tests.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Entity.SchemaDetails.Base
Imports CCMService.Entity.SchemaDetails

Partial Public Class FrmNSDLCompany
    Inherits FrmNSDLBase

    ''' <summary>
    ''' Executes when the value is invalid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InValidateValOnValidating(ByVal pSender As Object, ByVal e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles ctxtEmailId.InvalidValue, ctxtPanNo.InvalidValue

        ' Ignore stops the editor from showing its own error message, so the tooltip below is the
        ' only report of the bad PAN or email value.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.Ignore
        If pSender.Equals(ctxtPanNo) Then
            moCcmTooltip.ShowToolTip(ctxtPanNo, "err_PANNo", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, False)
        ElseIf pSender.Equals(ctxtEmailId) Then
            moCcmTooltip.ShowToolTip(ctxtEmailId, "invalid_email_address", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, False)
        End If

    End Sub

    ''' <summary>
    ''' Attached to the State editor by SetLocComboKeyHandler or PnlOnClick. A plain TAB, but not
    ''' SHIFT+TAB, moves to the second tab page.
    ''' </summary>
    Private Sub PnlOnPreviewKeyDown(ByVal pSender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        If Not e.Shift Then
            If e.KeyCode.Equals(Keys.Tab) Then
                Me.TabbedCtrlOtherInfo.SelectedTabPageIndex = 1
                ' BeginInvoke queues the call so it runs after this key event and the page switch
                ' have been processed, not inside them.
                Me.BeginInvoke(New MethodInvoker(AddressOf cmbMemSyncPnlPreviewKeyDown))
            End If
        End If
    End Sub

    Private Sub SEBIPreviewKeyDown(ByVal pSender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ctxtSebiNo.PreviewKeyDown
        'If user hits SHIFT + TAB then 
        'we are handing setting prev page in Memo Field
        If e.Shift Then
            ' SHIFT+TAB from the SEBI box goes back to the first tab page, mirroring
            ' PnlOnPreviewKeyDown.
            If e.KeyCode.Equals(Keys.Tab) Then
                Me.TabbedCtrlOtherInfo.SelectedTabPageIndex = 0
                Me.BeginInvoke(New MethodInvoker(AddressOf CombopaymodePreviewKeyDown))
            End If
        End If
    End Sub

    Private Sub SEBIRegKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtSebiNo.KeyPress
        ' The key is dropped only when all three checks return False. VB's And does not
        ' short-circuit, so all three validators run on every keypress.
        If Not moCcmValidation.ValidateSpecialChars(e, "_", False, True) And Not moCcmValidation.ValidateCharacter(e, False, True) And Not moCcmValidation.ValidateNumber(e, False, True) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Displays the record of the selected line
    ''' </summary>
    ''' <param name="Lnstr"></param>
    ''' <param name="pFirmNo"></param>
    ''' <remarks></remarks>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)

        ' Lnstr indexes moDataTable, so an empty list leaves the form as it is.
        If moDataTable.Rows.Count = 0 Then Exit Sub
        Dim lcSelectQry As String = GetDisplayQuery(2)
        If moLdcommFunc.ClientSvr_Type = "CLIENT" Then
            ' In CLIENT mode the stored query is decrypted and only the text before the first
            ' "%|%" is kept. For example, "SELECT ...%|%0.5" becomes "SELECT ...".
            lcSelectQry = CCMService.Common.CommonCryptoEngine.DecryptSql(lcSelectQry, "DecryptKey1")
            Dim str() As String = Split(lcSelectQry, "%|%")
            lcSelectQry = str(0)
        End If
        Dim lcSearchQuery As String = lcSelectQry
        If moDataTable.Rows.Count > 0 Then
            ' The filter value is the CodeValue of row Lnstr, concatenated directly into the query
            ' text.
            lcSearchQuery &= " AND dpid = " & moDataTable.Rows(Lnstr).Item("CodeValue")
        End If
        If moLdcommFunc.ClientSvr_Type = "CLIENT" Then
            moLdcommFunc.Rnd_No = Rnd()
            ' A fresh Rnd() value in [0, 1) is appended after the same "%|%" separator before the
            ' query is encrypted under a different key name. It is also kept in Rnd_No.
            lcSearchQuery = lcSearchQuery & "%|%" & moLdcommFunc.Rnd_No
            CCMService.Common.Logger.WriteLog(LogCategory.Info, "Decrypted Query : " & lcSearchQuery)
            lcSearchQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSearchQuery, "EncryptKey2")
            CCMService.Common.Logger.WriteLog(LogCategory.Info, "Encrypted Query : " & lcSearchQuery)
        End If

        Dim moDbDataTbl As DataTable = moLdcommFunc.mGetDatatable(lcSearchQuery, moLdcommFunc.ClientSvr_Type)
        ' If no row matches, the function returns before the clear below, so the editors keep
        ' their previous contents.
        If moDbDataTbl.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
            ' Every control is cleared first, so no value from the previously shown record
            ' remains.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)

            ' Only the first returned row is read, even if the query matches several.
            Dim lnstr1 As Integer = 0

            ctxtDpId.Text = CStr(moLdcommFunc.LD_ClientSecurity(Of String)(moDbDataTbl.Rows(lnstr1).Item("dpid")))
            ctxtCompName.Text = CStr(moLdcommFunc.LD_ClientSecurity(Of String)(moDbDataTbl.Rows(lnstr1).Item("company_name")))
            ctxtAdd1.Text = CStr(moLdcommFunc.LD_ClientSecurity(Of String)(moDbDataTbl.Rows(lnstr1).Item("addr1")))
            ctxtAdd2.Text = CStr(moLdcommFunc.LD_ClientSecurity(Of String)(moDbDataTbl.Rows(lnstr1).Item("addr2")))
            ctxtAdd3.Text = CStr(moLdcommFunc.LD_ClientSecurity(Of String)(moDbDataTbl.Rows(lnstr1).Item("addr3")))
            ntxtPincode.Text = CStr(moLdcommFunc.LD_ClientSecurity(Of String)(moDbDataTbl.Rows(lnstr1).Item("pincode")))
            moLocCombo.TxtEditCity.Text = CStr(moLdcommFunc.LD_ClientSecurity(Of String)(moDbDataTbl.Rows(lnstr1).Item("city")))
            moLocCombo.TxtEditState.Text = CStr(moLdcommFunc.LD_ClientSecurity(Of String)(moDbDataTbl.Rows(lnstr1).Item("state")))

            ntxtPhone.Text = CStr(moLdcommFunc.LD_ClientSecurity(Of String)(moDbDataTbl.Rows(lnstr1).Item("phoneno")))
            ntxtFax.Text = CStr(moLdcommFunc.LD_ClientSecurity(Of String)(moDbDataTbl.Rows(lnstr1).Item("faxno")))
            ctxtEmailId.Text = CStr(moLdcommFunc.LD_ClientSecurity(Of String)(moDbDataTbl.Rows(lnstr1).Item("emailid")))
            ctxtSebiNo.Text = CStr(moLdcommFunc.LD_ClientSecurity(Of String)(moDbDataTbl.Rows(lnstr1).Item("fl_sebiregno")))
            ctxtPanNo.Text = CStr(moLdcommFunc.LD_ClientSecurity(Of String)(moDbDataTbl.Rows(lnstr1).Item("pan")))

            ctxtRegistrationNo.Text = CStr(moLdcommFunc.LD_ClientSecurity(Of String)(moDbDataTbl.Rows(lnstr1).Item("registration_no")))
            ' The registration date goes through the Date form of LD_ClientSecurity and is set on
            ' DateTime rather than Text.
            dteRegistrationDate.DateTime = CDate(moLdcommFunc.LD_ClientSecurity(Of Date)(moDbDataTbl.Rows(lnstr1).Item("registration_dt")))
            ' The list row's code is kept in mcCodeValue, which ValidateDataSources sends as
            ' code_value.
            mcCodeValue = moLdcommFunc.LD_ClientSecurity(Of String)(moDataTable.Rows(Lnstr).Item("CodeValue"))
            FocusProperRow_GrvAlldata("dpid", ctxtDpId.Text, Nothing, Nothing, Nothing)

            ' Sets the navigator position to Lnstr so it matches the record now shown.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr

        Catch ex As Exception
            moLdcommFunc.CcmException(ex, Me)
        Finally
            ' The Finally block disposes the fetched table whether filling succeeded or
            ' CcmException handled an error.
            moDbDataTbl.Dispose()
            moDbDataTbl = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Initializes form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FormInitialization()

        Try
            mbApplyCDSLColIndex = False
            ' This must run before SetLocLengthCombo and SetOtherDetails, because both dereference
            ' moLocCombo.
            moLocCombo = New LocationTrio(LayCtrlCourier, layitemCity, layitemState, Nothing, CCMDPBase.Depository.NSDL, Nothing)
            SetLocLengthCombo()

            ' The parent menu is assigned before FillDNFillDisplay fills the navigator.
            mnuBarAutomate.mnuParentFrm = Autopilot.mnunsdlcomp
            SetOtherDetails()
            FillDNFillDisplay()

        Catch ex As Exception
            moLdcommFunc.CcmException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Initializes all Other details
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetOtherDetails()
        SetCodeTextBox()
        SetCodeExistsStruct()
        ' The courier layout takes the form's StyleController so the location editors match the
        ' rest of the form.
        LayCtrlCourier.StyleController = StyleController

        SetAllowedDates(Of CDSLCompanyMaster, NSDLCompany_Help)(Me)
        ' The form always opens on the first tab page, where the SHIFT+TAB handling returns to.
        TabbedCtrlOtherInfo.SelectedTabPageIndex = 0
        SetLocComboKeyHandler()
    End Sub

    ''' <summary>
    ''' Informing the form about textbox that are used as Code and Name
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetCodeTextBox()

        ' Registers ctxtDpId and ctxtCompName as this form's code and name boxes on the base form.
        TxtCode = ctxtDpId
        TxtName = ctxtCompName
    End Sub

    ''' <summary>
    ''' sets the code existence chk property
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetCodeExistsStruct()
        moCodeExistStruct.CodeColumnName = "DPID"
        ' The table name depends on whether GetDBLinkName returns an empty string. In both cases
        ' it starts with "NSDLDP_" followed by the link name.
        moCodeExistStruct.TableName = IIf(GetDBLinkName() = "", " NSDLDP_" & GetDBLinkName() & "_Master ", " NSDLDP_" & GetDBLinkName())
        moCodeExistStruct.NameShown = "DP Name"
    End Sub

    ''' <summary>
    ''' Sets length of text boxes in TxtEditCity & TxtEditState of the location combo
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetLocLengthCombo()

        ' City is limited to 20 characters and State to 25.
        moLocCombo.TxtEditCity.Properties.MaxLength = 20
        moLocCombo.TxtEditState.Properties.MaxLength = 25
    End Sub

    Private Sub SetLocComboKeyHandler()

        ' The handler is attached only when the State editor exists.
        If moLocCombo.TxtEditState IsNot Nothing Then
            AddHandler moLocCombo.TxtEditState.PreviewKeyDown, AddressOf PnlOnPreviewKeyDown
        End If
    End Sub

    Private Sub PnlOnClick()

        ' AddHandler does not check for an existing subscription. Running this after
        ' SetLocComboKeyHandler attaches the handler a second time, and it then runs once per
        ' attachment.
        If moLocCombo.TxtEditState IsNot Nothing Then
            AddHandler moLocCombo.TxtEditState.PreviewKeyDown, AddressOf PnlOnPreviewKeyDown
        End If
    End Sub

    Private Function ValidateDataSources(ByRef pcErrorMessage As String) As Boolean

        ' The list starts with the key column "DPID" and then holds " column = value" strings that
        ' LD_CheckDataSources receives for the form key "FRMNSDLCOMPANY".
        Dim lcArraylist As New ArrayList
        Dim loRes As Object
        With lcArraylist

            .Add("DPID")

            .Add(" cucat = " & mCucat)
            .Add(" code_value = " & mcCodeValue)

            .Add(" dpid = " & ctxtDpId.Text)
            .Add(" company_name = " & ctxtCompName.Text)
            .Add(" addr1 = " & ctxtAdd1.Text)
            .Add(" addr2 = " & ctxtAdd2.Text)
            .Add(" addr3 = " & ctxtAdd3.Text)
            .Add(" city = " & moLocCombo.TxtEditCity.Text.Trim)
            .Add(" state = " & moLocCombo.TxtEditState.Text.Trim)
            .Add(" pincode = " & ntxtPincode.Text.Trim)
            .Add(" phoneno = " & ntxtPhone.Text.Trim)
            .Add(" faxno = " & ntxtFax.Text.Trim)
            .Add(" emailid = " & ctxtEmailId.Text.Trim)
            .Add(" fl_sebiregno = " & ctxtSebiNo.Text.Trim)
            .Add(" pan = " & ctxtPanNo.Text.Trim)
            .Add(" registration_no = " & ctxtRegistrationNo.Text.Trim)
            .Add(" registration_dt = " & dteRegistrationDate.EditValue)
        End With

        loRes = LD_CheckDataSources("FRMNSDLCOMPANY", lcArraylist, moLdcommFunc.gcLoginUser, moLdcommFunc.gcDBLinkName, moLdcommFunc.gaCompanyCode(0), 1L)
        ' A "Checked" result is a pass. pcErrorMessage still receives the trimmed remainder of the
        ' result, no message box is shown, and the function returns True.
        If loRes.GetValue(0, 2) = "Checked" Then
            pcErrorMessage = loRes.GetValue(2, loRes.Length - 2).Trim
        Else
            If loRes.Contains("ERROR") Then
                ' Every "ERROR" marker is removed before the text is shown. Both failure paths
                ' show a message and return False.
                pcErrorMessage = loRes.Replace("ERROR", "")
                moLdcommFunc.ShowMessage(pcErrorMessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
            pcErrorMessage = loRes
            moLdcommFunc.ShowMessage(pcErrorMessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

            Return False
        End If
        Return True
    End Function

    Private Function ValidateRecord(ByVal poCodeName As Object, ByVal pcErrorDiscription As String) As Boolean
        ' Whitespace-only text counts as empty. The caller gets False and an exclamation tooltip
        ' showing pcErrorDiscription on poCodeName, which is reached through late binding on Text.
        If poCodeName.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(poCodeName, pcErrorDiscription, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If
    End Function

End Class

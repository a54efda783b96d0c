' Saves one dealer record for each selected firm, and supports the form's validation, grid
' navigation and key filtering. For each firm, that firm's product and exchange-cash grid rows are
' flattened into delimited strings. Each screen field is joined to its prefix constant in a list,
' and the list goes to ModuleControl.Add_Recordnew. CheckVaildate gates entry with one tooltip at
' a time. Grid focus and firm-row clicks both reach FindIndex with a "firmnumber='…'" filter and a
' dealer code. Option Compare Text makes "=" string comparisons here case-insensitive.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports CCMService.Entity

Partial Public Class frmLDDealermaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Splits Firms on "~" and saves one record per firm in order, stopping at the first reply that
    ''' does not start with "True". Firms saved before that stay saved. On success, firmnumber
    ''' receives the text after the first "^" of the last reply.
    ''' </summary>
    Private Function GetFirmInfo(ByRef firmnumber As String) As Boolean
        Dim mCatcode As String()
        Dim values = Firms.Split("~"c)
        For Each Value In values
            Dim myProductDeatils As String = String.Empty
            Dim myrecivedcash As String = String.Empty

            If Not grconProduct.DataSource Is Nothing AndAlso grVwProduct.RowCount > 0 Then
                Dim mydt As DataTable = TryCast(grVwProduct.DataSource, DataView).ToTable
                ' Only rows whose FirmNumber equals the current firm are used, each appended as
                ' "ProductSno^Product§". For example, rows (1,"FUT") and (2,"OPT") give
                ' "1^FUT§2^OPT§".
                For Each dr As Object In From item In mydt.Rows.Cast(Of Object)() Where item.Item("FirmNumber").ToString.Equals(Value) Select item
                    myProductDeatils = myProductDeatils & dr.Item("ProductSno").ToString & "^" & dr.Item("Product").ToString.Trim & "§"
                Next
            End If
            If Not grconExchCash.DataSource Is Nothing AndAlso grVwExchCash.RowCount > 0 Then
                Dim mydt As DataTable = TryCast(grVwExchCash.DataSource, DataView).ToTable
                For Each dr As Object In From item In mydt.Rows.Cast(Of Object)() Where item.Item("FirmNumber").ToString.Equals(Value) Select item
                    ' Each matching row contributes six "^"-separated fields and ends with "~", so
                    ' two rows produce two "~"-terminated groups.
                    myrecivedcash &= dr.Item("ExchangeProviderCode") & "^" & dr.Item("ExchangeProviderName") & "^" & dr.Item("Status") & "^" & dr.Item("AppStatus") & "^" & dr.Item("AddUser") & "^" & dr.Item("EditUser") & "~"
                Next
            End If

            ' Each entry is a prefix constant followed by its value. Only the firm entry and the
            ' product and cash strings change from one firm to the next; every other entry repeats
            ' the same screen values.
            Dim myDeliveryArr As New ArrayList

            With myDeliveryArr
                .Add(AgentCode)
                .Add(Sp + mCucat)
                .Add(SrcCode + Value)
                ' Only the first four characters of gFinYear are appended.
                .Add(AD_CCM_AGENT_DETAIL_ID & gFinYear.Substring(0, 4))
                .Add(LBLDEALERCODE & ctxtDealerCode.EditValue)
                .Add(LBLbranchcode & leBranchCode.EditValue)
                .Add(DEALERNAME & CtxtDealerName.EditValue)
                .Add(AD_CCM_ADDR_1 & ctxtAdd1.Text)
                .Add(AD_CCM_ADDR_2 & ctxtAdd2.Text)
                .Add(AD_CCM_ADDR_3 & ctxtAdd3.Text)
                .Add(PIN & ntxtPinCode.Text)
                .Add(AD_CCM_CITY_CODE & ucCityStateCountry.TxtEditCity.Text.Trim)
                .Add(AD_CCM_COUNTRY_CODE & ucCityStateCountry.TxtEditCountry.Text.Trim)
                .Add(AD_CCM_STATE_CODE & ucCityStateCountry.TxtEditState.Text.Trim)
                .Add(AD_CCM_CTCL_CASH & ctxtCtclCashCode.Text)
                .Add(AD_CCM_CTCL_FO & ctxtCtclFoCode.Text)
                .Add(AD_CCM_CURR_FO & ctxtCurrFoCode.Text)
                .Add(AD_CCM_PRODUCT & myProductDeatils)
                .Add(AD_CCM_CASH_PROVIDER & myrecivedcash)
                ' Sends 1 only when checked; unchecked and indeterminate states both send 0.
                .Add(AD_CCM_IS_ACTIVE & IIf(ChkDefaultDealer.CheckState = Windows.Forms.CheckState.Checked, 1, 0))
                .Add(AD_CCM_EMAIL & ctxtemailaddress.Text)
                .Add(AD_CCM_IP_ADDRESS & ctxtipaddress.Text)
                ' The category is sent 1-based: index 0 sends 1, and no selection (-1) sends 0.
                .Add(AD_CCM_CATEGORY & (Cbocategory.SelectedIndex + 1))
                ' An empty mapping text is sent as 0.
                .Add(AD_CCM_MAPPING_CODE & IIf(Cbomapping.Text = "", 0, Cbomapping.Text))
                .Add(AD_CCM_SHARE & txtnFsharepercent.Text)
                .Add(AD_CCM_SSHARE & txtnSsharepercent.Text)
                .Add(AD_CCM_EMAIL_CC & ctxtemailcc.Text)
                .Add(AD_CCM_EMAIL_BCC & ctxtemailbcc.Text)
                .Add(AD_CCM_MOBILE & ntxtmobile.Text)
                .Add(AD_CCM_IS_INACTIVE & IIf(ChkDealerInActive.CheckState = CheckState.Checked, 1, 0))

            End With

            Dim myobj As Object = ModuleControl.Add_Recordnew(TM_CCM_LD_AGENT_DETAIL, myDeliveryArr, gConnectionString, gProviderName, gDpDetail(0), 1L)

            ' The reply is split on "^"; a reply of "True^X" leaves mCatcode(1) as "X".
            mCatcode = Split(myobj, "^", Compare:=vbTextCompare)
            If Not myobj.ToString.StartsWith("True", StringComparison.OrdinalIgnoreCase) Then

                ' The server reply itself is shown to the user as the message text.
                Dim userDialog As DialogResult = CcmMessageBox(myobj, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
        Next

        firmnumber = mCatcode(1).ToString.Trim
        Return True
    End Function

    ''' <summary>
    ''' Runs the checks in a fixed order and returns False at the first failure, after a tooltip on
    ''' the offending control. The code-existence check runs only once the dealer code is non-empty
    ''' and does not start with "0", and it runs before any name checks.
    ''' </summary>
    Private Function CheckVaildate() As Boolean
        If (chkCboEditFirmNo.Text.Trim.Equals(String.Empty)) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Firm Number should not be empty", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If

        'validation for Dealer Code Should not be empty
        If ctxtDealerCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtDealerCode, LBLDEALERCODE & " should not be empty", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If

        'validation for Dealer Code Should with Proper Code
        If ctxtDealerCode.Text.StartsWith("0") Then
            moCcmTooltip.ShowToolTip(ctxtDealerCode, LBLDEALERCODE & " Should Not Start with 0", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If CheckCodeExist(Nothing) = False Then
            Return False
        End If

        'validation for Dealer Name Should not be empty
        If CtxtDealerName.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(CtxtDealerName, DEALERNAME & " should not be empty", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If CtxtDealerName.Text.StartsWith("0") Then
            moCcmTooltip.ShowToolTip(CtxtDealerName, DEALERNAME & " Should Not Start with 0", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If

        'validation for Branch Code Should not be empty
        If leBranchCode.EditValue.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(leBranchCode, LBLbranchcode & " should not be empty", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) = False Then
            Return False
        End If

        If PinCodeValidation(ntxtPinCode) = False Then
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Returns the agent number for the current category with everything from its last "." removed,
    ''' so "12.5" becomes "12"; an empty result is passed back unchanged.
    ''' </summary>
    Private Function GetDealercode() As String
        Dim mSubCode As String = GetFirmNumber("Agent", mCucat)

        If mSubCode.Equals(String.Empty) Then
            Return String.Empty
        End If

        mSubCode = mSubCode.Substring(0, mSubCode.LastIndexOf("."))

        Return mSubCode
    End Function

    ''' <summary>
    ''' Uses the focused row's firmnumber and Code to reposition the entry through FindIndex,
    ''' passing True for both flags.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim dr As DataRow = Me.grVWAllData.GetFocusedDataRow()
        Dim firmnumber As String = dr.Item("firmnumber").ToString()
        Dim dealercode As String = dr.Item("Code").ToString()
        FindIndex(String.Format("firmnumber='{0}'", firmnumber), dealercode, True, True)
    End Sub

    ''' <summary>
    ''' Fills the firm-number dropdown from query 8, splitting on the firmnumber field for the
    ''' current user.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()
        Dim lstrqstring As String = getLDDealerMaster(gUsrGrp, 8, "", "", "", gUsrId)
        Dim lnsplitfield As String() = {"firmnumber"}
        FillDNFillDisplay(lstrqstring, lnsplitfield, chkCboEditFirmNo, gUsrId)
    End Sub

    ''' <summary>
    ''' A sequence of 3 selects query 1; any other value, including the default of 2, selects query
    ''' 2.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional lnQuerySeq As Integer = 2) As String
        Dim lstrGetQuery As String
        If lnQuerySeq.Equals(3) Then
            lstrGetQuery = getLDDealerMaster(gUsrGrp, 1, "", "", "", gUsrId)
        Else
            lstrGetQuery = getLDDealerMaster(gUsrGrp, 2, "", "", "", gUsrId)
        End If
        Return lstrGetQuery
    End Function

    Private Sub chkCboEditFirmNo_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        ResetDealerEntry()
    End Sub

    ''' <summary>
    ''' Clears the entry controls, blanks both grids, then moves focus to the dealer code. It runs
    ''' whenever the firm dropdown closes, so any unsaved entry is discarded.
    ''' </summary>
    Private Sub ResetDealerEntry()
        ClearDealerControls(Nothing)
        LoadProductGrid(LoadMode.Blank, Nothing)
        LoadExchCashGrid(LoadMode.Blank, Nothing)
        Dim mFocused As Boolean = ctxtDealerCode.Focus()
    End Sub

    ''' <summary>
    ''' Skips negative row handles, rows whose AgentInd equals ROWINDICATOR, and both the principal
    ''' and the external dealer categories. Otherwise the clicked row's Code becomes the firm
    ''' filter, combined with the dealer code already typed, with the first flag False.
    ''' </summary>
    Private Sub grVwFirmDetails_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then
            Exit Sub
        End If
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "AgentInd").Equals(ROWINDICATOR) Then
            Exit Sub
        End If
        If mCucat = CucatDealerPrincipal Or mCucat = CuCatDealerExtenal Then
            Exit Sub
        End If
        Dim mFocuseddr As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "Code")
        Dim mDealerCode As String = ctxtDealerCode.Text
        FindIndex(String.Format("firmnumber='{0}'", mFocuseddr), mDealerCode, False, True)
    End Sub

    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    Private Sub Me_OnLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            SetOnLoadProperty()
        Finally


        End Try

    End Sub

    Private Sub ctxtDealerCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtDealerCode.KeyPress
        ' The returned value is not used, so the key is filtered only through whatever the call
        ' does to e.
        Dim mBln As Object = moCcmValidation.ValidateSpecialChars(e, ctxtDealerCode.Text, True, False)
    End Sub

    Private Sub CtxtDealerName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CtxtDealerName.KeyPress
        Dim strChar As String = "&()/`#?@$%*+_-.,'\ "
        ' A key is refused only when it is not a letter, not a digit and not one of strChar's
        ' characters. Setting Handled drops the key after a tooltip is shown.
        Dim mBlnErr As Boolean = (Not moCcmValidation.ValidateCharacter(e, False, False) AndAlso Not moCcmValidation.ValidateNumber(e, False, False) AndAlso Not moCcmValidation.ValidateSpecialChars(e, strChar, False, False))
        If mBlnErr Then
            moCcmTooltip.ShowToolTip(sender, "Special characters are not allowed", Nothing, ToolTipLocation.LeftCenter, True)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Restricts pin-code entry to what ValidateNumber accepts; its result is not checked here.
    ''' </summary>
    Private Sub ntxtPinCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ntxtPinCode.KeyPress
        moCcmValidation.ValidateNumber(e, True, True)

    End Sub

End Class

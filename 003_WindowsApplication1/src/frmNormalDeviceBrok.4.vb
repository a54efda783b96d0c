' Backs a brokerage definition form. It fills the device lookup from a server reply the first time
' the editor's handle is created, lets the user grow a grid of slab rows with Enter and checks a
' cell when focus leaves its column. Before saving it turns the grid into one delimited string and
' sends it, with the other form fields, to the gate service, then reads the returned ID or
' message. Option Compare Text makes the = comparison of the reply prefix in PrepareDefineData
' case-insensitive, but not the .Equals calls.
Option Compare Text

Partial Public Class frmNormalDeviceBrok
    Inherits WindowsApplication1.FrmLdBase
    Implements WindowsApplication1.IZensatroOperation
    Implements IOperationRole

    Private Sub frmNormalDeviceBrok_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leDevice.HandleCreated
        Dim strDeviceData As String = ""
        Dim strErr As String = ""
        Try
            ' Loads only while no data source is set, so a recreated handle does not send the
            ' request again.
            If leDevice.Properties.DataSource Is Nothing Then
                strDeviceData = GetDeliveryDeviceBrok(Globals.Role, 5, "", "", "", Globals.Async)

                With leDevice
                    ' Display and value members are both DeviceName, so the chosen value is the
                    ' text that PrepareDefineData later reads from leDevice.Text.
                    .Properties.DataSource = SessionClientTcpMaster.PureIpMessageTransmitter(strDeviceData, Globals.SenderIpAddress, Globals.SenderPortNumber, Globals.CommonOverWeb(0), strErr, Globals.Async).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.DisplayMember = "DeviceName"
                    .Properties.ValueMember = "DeviceName"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ' If the request or conversion throws before the assignment, DataSource stays Nothing
            ' and the next HandleCreated tries again.
            Globals.LogException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Handle press of enter in grid
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub grVwJobbbrokslab_PreviewKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode.Equals(Keys.Enter) Then
            ' Commits the value still in the in-place editor so the validation below reads what
            ' the user typed.
            grVwJobbbrokslab.PostEditor()

            ' The slab table is checked as a whole first, with 9999999.9999 as the upper limit,
            ' and no row is added if that fails.
            If ValidateGridBeforeSave(True, colEndTime.FieldName, MessageCaption.VSQUARENUM, colBegin.FieldName, colEnd.FieldName, 9999999.9999) = False Then
                Exit Sub
            End If

            Dim oValParam As ValidateParameters = ValidateGridBeforeAdd(grVwJobbbrokslab, colEnd.FieldName)
            ' Val reads the leading number of the last row's End cell, so non-numeric text gives
            ' 0.
            Dim intEndFrom As Decimal = Val(oValParam.GrvRow(colEnd.FieldName)).ToString.Trim
            'Add default begin value
            Dim decEndFrom As Double = Convert.ToDouble(intEndFrom) + 0.0001

            Dim dt = TryCast(grVwJobbbrokslab.DataSource, DataView).Table
            ' The values are positional and must follow the column order of the underlying
            ' DataTable: Begin first, then zeros and TIME_EMPTY_RULE placeholders.
            Dim dr = dt.Rows.Add(decEndFrom, 0, 0, TIME_EMPTY_RULE, 0, TIME_EMPTY_RULE, 0, TIME_EMPTY_RULE, 0, TIME_EMPTY_RULE)

            ' Focuses the new last row on its End column, so the user types the upper bound next.
            grVwJobbbrokslab.FocusedRowHandle = grVwJobbbrokslab.RowCount - 1
            grVwJobbbrokslab.FocusedColumn = colEnd

        End If
    End Sub

    ''' <summary>
    ''' Enable or Disable controls based on input
    ''' </summary>
    ''' <param name="BrokCode"></param>
    ''' <param name="Maker"></param>
    ''' <param name="Checker"></param>
    ''' <param name="Status"></param>
    ''' <remarks></remarks>
    Private Sub SetControlStatus(Optional ByVal BrokCode As Boolean = False, Optional ByVal Maker As Boolean = False, _
                                Optional ByVal Checker As Boolean = False, Optional ByVal Status As Boolean = False)
        ' All parameters default to False, so a call with no arguments disables all four fields.
        ctxtBrokCode.Enabled = BrokCode
        ctxtMaker.Enabled = Maker
        ctxtChecker.Enabled = Checker
        ctxtStatus.Enabled = Status
    End Sub

    Private Sub grVwJobbbrokslab_FocusedColumnChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
        ' A negative handle means no data row has focus, so there is nothing to validate.
        If grVwJobbbrokslab.FocusedRowHandle < 0 Then Exit Sub

        StatusLblCaption = CONSTANTSTATUSLABELNAME
        ' The flag is cleared here, so one key press leads to at most one validation pass, and
        ' focus changes without it skip validation.
        If IsPreviewKeyDown Then
            IsPreviewKeyDown = False
        Else
            Exit Sub
        End If

        'When focus changes from one cell to another only then validation will occur
        Dim blnResult As Boolean

        If IsInAddOrEditMode Then
            ' The column that just lost focus chooses which check runs on the cell the user left.
            If e.PrevFocusedColumn.Equals(colEnd) Then
                ' If the End cell fails, the max-count check across the Begin and End columns is
                ' skipped.
                If ValidateCells(False, colEnd.FieldName, True) = False Then
                    Exit Sub
                End If

                blnResult = ValidateGridColumnOnMaxCount(TIME_LABEL_NAME, colBegin.FieldName, colEnd.FieldName, False)

            ElseIf e.PrevFocusedColumn.Equals(ColBrokerage) Then
                blnResult = ValidateGridEmptyCell(False, True, LBLINCLUSIVEBROK, Message.BROKERAGE_MESSAGE_TEXT)

            ElseIf e.PrevFocusedColumn.Equals(ColDsquare) Then
                ValidateAndDisplayMessageforDSquarecell(False, True)

            ElseIf e.PrevFocusedColumn.Equals(ColVSquare) Then
                blnResult = ValidateGridColumnRange(False, colEndTime.FieldName, MessageCaption.VSQUARENUM, True)

            ElseIf e.PrevFocusedColumn.Equals(ColOpenPosition) Then
                blnResult = ValidateAndDisplayMessageofOpenPositioncell(False, True)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Construct device list to be saved
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetDeviceList() As String
        Dim strFieldList As String = String.Empty
        ' Commits a pending cell edit so the last typed value is included in the output.
        Dim isSuccess As Boolean = grVwJobbbrokslab.PostEditor()

        ' The COMPACCOUNTNAME version adds colFutBrokerage as a twelfth field. Every other version
        ' writes eleven.
        If Globals.VersionWB = MessageCaption.COMPACCOUNTNAME Then
            For irowcount = 0 To grVwJobbbrokslab.RowCount - 1
                ' Each row becomes its fields joined by "|" and ended with "||row|". For example,
                ' "0|100|...|5||row|". An empty grid returns an empty string.
                strFieldList += grVwJobbbrokslab.GetRowCellValue(irowcount, colBegin).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colEnd).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colTs).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colBeginDate).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colEndDate).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colBeginTime).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colEndTime).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colBrokerage).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colDSquare).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colVSquare).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colOpenPosition).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colFutBrokerage).ToString.Trim + "||row|"
            Next
        Else
            For irowcount = 0 To grVwJobbbrokslab.RowCount - 1
                strFieldList += grVwJobbbrokslab.GetRowCellValue(irowcount, colBegin).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colEnd).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colTs).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colBeginDate).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colEndDate).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colBeginTime).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colEndTime).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colBrokerage).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colDSquare).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colVSquare).ToString.Trim + "|" + grVwJobbbrokslab.GetRowCellValue(irowcount, colOpenPosition).ToString.Trim + "||row|"
            Next
        End If

        Return strFieldList
    End Function

    ''' <summary>
    ''' Construct input data string
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function PrepareDefineData(ByRef strBrokID As String) As Boolean

        ' Each entry is a caption prefix joined to a form value. The gate service receives them in
        ' this order.
        Dim arr As New ArrayList
        'Security enum value For Broker is 4
        arr.Add(CStr(Enumerations.Security.BROKER))
        arr.Add(MessageCaption.STREAMTYPE + Firms)
        ' Sends only the first four characters of Globals.Provider, so Provider must have at least
        ' four.
        arr.Add(MessageCaption.PROVIDER + Globals.Provider.Substring(0, 4))
        arr.Add(MessageCaption.LOCATION + mCucat)
        arr.Add(MessageCaption.BROKCODE + ctxtBrokCode.Text)
        arr.Add(MessageCaption.DEVICE_NAME + leDevice.Text)
        arr.Add(MessageCaption.BROKNAME + ctxtBrokName.Text.Trim())
        arr.Add(LBLTOTALBROKLABEL + dtxtMinTotalbrok.Text)
        ' Updates the IsDefault field from the checkbox as a side effect of preparing the data.
        IsDefault = chkSetAsDefault.Checked
        arr.Add(MessageCaption.ISDEFAULT & IsDefault)
        arr.Add(LBLMINBROKLABEL + dtxtminbrok.Text)
        arr.Add(LBLMINBROKAPPLICABILITY & cboMinApplicability.EditValue)
        ' Embeds the serialized slab string from GetDeviceList.
        arr.Add(MessageCaption.BROKSLAB + GetDeviceList())
        arr.Add(MessageCaption.BUSINESSPROFILETYPE + Globals.VersionWB)
        arr.Add(TxtMaxOrderBrokScripWise & dtxtMaxOrderBrok.Text)
        arr.Add(TxtFarContracts & dtxtFARContractBrok.Text)
        arr.Add(MessageCaption.ACTION + Globals.SenderIpAddress)
        arr.Add(TxtMinBrokpaisa & ctxtMinOrderPer.Text)
        arr.Add(TxtFoMaxBrok & ctxtFOMaxBrok.Text)
        arr.Add(TxtMinBrokCash & ctxtMintotalcashbrok.Text)
        arr.Add(TxtMaxOrderBrokLeg2ScripWise & dtxtMaxOrdBrokLeg2.Text)
        arr.Add(TxtMinTotBrokLeg2 & dtxtTotalMinBrokLeg2.Text)
        arr.Add(MessageCaption.MAXOPENPOSITIONBROK & dtxtOpenPosMaxBrok.Text)
        arr.Add(MessageCaption.OPENPOSITIONLOTWISEBROK & dtxtOpenPosLotWiseBrok.Text)
        ' Sends the DefineBroker request and waits for a reply string.
        Dim strProcessingCode As Object = SessionClientTcpMaster.SendParamtoGateService(MessageCaption.DefineBroker, arr, Globals.SenderIpAddress, Globals.SenderPortNumber, Globals.CommonOverWeb(0), 1L)
        ' On success, the first two characters match MessageCaption.True and the broker ID is the
        ' second "|" token. For example, a reply whose second token is "42" returns "42" through
        ' strBrokID.
        If strProcessingCode.Substring(0, 2) = MessageCaption.True Then
            Dim wordarray() As String = Split(strProcessingCode, "|")
            strBrokID = wordarray(1).Trim()
            Return True
        ElseIf strProcessingCode.isObjectEqualToString(Enumerations.ProcessingFlag.L.ToString) Then
            Dim strErrorArray() As String = strProcessingCode.Split("|")
            ' The message begins six characters after the first "-" of the first segment. With no
            ' "-", IndexOf gives -1 and the text starts at index 5.
            strBrokID = strErrorArray(0).Substring(strErrorArray(0).IndexOf("-") + 6)
            Dim dlgResult As DialogResult = Globals.ShowMessageBox(strBrokID, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        ' Any other reply is shown whole. strBrokID therefore holds the ID only when True is
        ' returned, and otherwise holds message text.
        strBrokID = strProcessingCode
        Globals.ShowMessageBox(strBrokID, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        Return False

    End Function

    Private Function ValidateSearchControl(ByVal ctrlToValidate As Object, ByVal strMessage As String) As Boolean
        ' Blank or whitespace text, or exactly "Inactive", fails. Because .Equals is not affected
        ' by Option Compare Text, "inactive" passes.
        If ctrlToValidate.Text.Trim.Equals(String.Empty) Or ctrlToValidate.Text.Trim.Equals("") Or ctrlToValidate.Text.Trim.Equals("Inactive") Then
            ' The warning appears as a tooltip on the control's left side rather than as a message
            ' box.
            moCcmTooltip.ShowToolTip(ctrlToValidate, strMessage, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function
End Class

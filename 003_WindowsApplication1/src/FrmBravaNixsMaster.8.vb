' Deletes the derivative master record focused in grVwDerivativesMast. It builds a "#"-tagged
' parameter list from that grid row, the ticked firms in GrVwFirmNumber and the form's editors,
' sends it as "LD_DerivativeMasterDelete" through getLdType, and shows the reply. When
' funCallTypeDelete is not gConstAdd, it first looks up the stored grade code and search code for
' the search code text. After a reply whose first two characters equal gSelected, it locks the
' form, sets funCallTypeDelete to "Delete" and calls Add_Derivative_Instrument and AddDeriNoninst.
' Option Compare Text makes string comparisons here case-insensitive, so the "NONE" test also
' matches "none".
Option Compare Text
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Authentication
Imports TORVEDOR.objConnection
Imports TORVEDOR
Imports TORVEDOR.CommonFunctions
Imports System.Net.Mail
Imports System.Text.Json
Imports System.IO.Compression
Imports DevExpress.Docs
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.Data.Linq.Helpers
Imports DevExpress.XtraSpreadsheet.Forms
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports setup
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Serializing

Partial Public Class FrmBravaNixsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' funCallTypeDelete chooses the firm source and the lookup path and is overwritten at the end,
    ''' so the value it holds on entry decides both.
    ''' </summary>
    Private Sub DeleteRecord()
        Try
            Dim sSQL As String = ""
            ' An empty grid skips the whole delete and only shows the "No Record To Delete."
            ' message.
            If grVwDerivativesMast.RowCount > 0 Then
                Dim sCommodityGradeCode As String = grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "CommodityGradeCode").ToString().Trim()
                Dim sCommodityCode As String = grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "CommodityCode").ToString().Trim()
                Dim sCommoditySpclty As String = grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "CommoditySpcltyCode").ToString().Trim()
                Dim sFullName As String = grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "FullName").ToString().Trim()
                Dim sPrimaryExchgCode As String = grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "PrimaryExchgCode").ToString().Trim()
                ' Both branches build group|grade|code|specialty|search|fullname_X, with an empty
                ' code or specialty sent as "-"; for example group METAL, empty code, specialty
                ' GOLD, search GLD and name Gold Mini give "METAL|<grade>|-|GOLD|GLD|Gold Mini_X".
                If grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "PrimaryExchgCode").ToString().Trim() = "NONE" Then
                    sSQL = sSQL & grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "CommodityGroupName").ToString().Trim() & "|"
                    sSQL = sSQL & grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "CommodityGradeCode").ToString().Trim() & "|"
                    sSQL = sSQL & IIf(sCommodityCode <> "", sCommodityCode, "-") + "|"
                    sSQL = sSQL & IIf(sCommoditySpclty <> "", sCommoditySpclty, "-") + "|"
                    sSQL = sSQL & grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "SearchCode").ToString().Trim() & "|"
                    sSQL = sSQL & grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "FullName").ToString().Trim() & "_X"
                Else
                    sSQL = sSQL & grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "CommodityGroupName").ToString().Trim() & "|"
                    sSQL = sSQL & IIf(sCommodityGradeCode <> "", sCommodityGradeCode, "") + "|"
                    sSQL = sSQL & IIf(sCommodityCode <> "", sCommodityCode, "-") + "|"
                    sSQL = sSQL & IIf(sCommoditySpclty <> "", sCommoditySpclty, "-") + "|"
                    sSQL = sSQL & grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "SearchCode").ToString().Trim() & "|"
                    sSQL = sSQL & grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "FullName").ToString().Trim() & "_X"
                End If
                Dim dtCommGrade As DataTable
                ' Outside Add mode, option 7 of getBravaNixsMast reads the record by search code;
                ' Rows(0) assumes at least one row comes back, and an empty table throws into the
                ' Catch below.
                If funCallTypeDelete <> gConstAdd Then
                    Dim strSQLCommGradeCode As String = ""
                    Dim strSearchCodeReturn As String = ""
                    strSQLCommGradeCode = objDerivativesMaster.getBravaNixsMast(gUserId, 7, cTxtSearchCode.Text.ToString.Trim, _
                                               "", "", gDsType)
                    dtCommGrade = New DataTable
                    dtCommGrade = getLdDataTable(strSQLCommGradeCode, gSessionId, gToken, gServiceUrls(0), strSearchCodeReturn, gDsType)
                    strCmDeleteCode = dtCommGrade.Rows(0)("CommodityGradeCode").ToString.Trim
                    strDeleteSearchCode = ""
                    strDeleteSearchCode = dtCommGrade.Rows(0)("SearchCode").ToString.Trim
                Else
                    ' In Add mode the search code text itself serves as the delete code, and
                    ' strDeleteSearchCode keeps its previous value.
                    strCmDeleteCode = cTxtSearchCode.Text.ToString.Trim
                End If
                Dim strfirmNumber As String = ""
                ' Focus moves past the last data row before the loop reads the SL ticks.
                GrVwFirmNumber.FocusedRowHandle = GrVwFirmNumber.RowCount
                For i As Integer = 0 To GrVwFirmNumber.RowCount - 1
                    ' A row counts as chosen when SL equals 1, and only the first 10 characters of
                    ' its firm number are kept; a firm number shorter than 10 characters throws
                    ' into the Catch.
                    If GrVwFirmNumber.GetRowCellValue(i, "SL") = 1 Then
                        strfirmNumber = strfirmNumber & GrVwFirmNumber.GetRowCellValue(i, "Firm Number").ToString.Substring(0, 10) & "~"
                    End If
                Next
                ' Add mode shows the standard wait form, and the other call types show the default
                ' one.
                If funCallTypeDelete = gConstAdd Then
                    WaitForm.Instance("IsShow", Me) = True
                Else
                    WaitForm.Instance("IsShowDef", Me) = True
                End If
                Dim para As New ArrayList
                With para
                    .Add("LD_DerivativeMasterDelete")
                    If funCallTypeDelete = gConstAdd Then
                        ' In Add mode the firms come from ChkCmbFirmName instead of the grid
                        ' ticks, with a single "~" added after its value.
                        .Add("@FirmNumber#" & ChkCmbFirmName.EditValue & "~")
                    Else
                        ' Every ticked firm is sent, each followed by "~", for example
                        ' "F000000001~F000000002~".
                        .Add("@FirmNumber#" & strfirmNumber)
                    End If
                    .Add("@CallType#" & funCallTypeDelete)
                    .Add("@CmDeleteCode#" & strCmDeleteCode)
                    .Add("@FoUnderlying#" & cTxtFoUnderlying.Text)
                    .Add("@NSESearchCode#" & cTxtSearchCode.Text)
                    ' Fields this delete does not fill are still sent as a bare name and "#".
                    .Add("@ContractMonth#")
                    .Add("@ContractYear#")
                    .Add("@ContractPeriod#")
                    .Add("@HasOptions#")
                    .Add("@TypeOfOption#")
                    .Add("@ExerciseStyle#")
                    .Add("@TycommId#")
                    .Add("@CompulsoryDemat#" & CcboCompulsoryDemat.EditValue)
                    .Add("@CommodityGroupCode#")
                    .Add("@Instrumenttype#" & LeInstrumentType.Text)
                    .Add("@ContractNumber#")
                    .Add("@ContractMultiple#" & cTxtContractMul.Text)
                    ' The expiry date is sent in yyyyMMdd form, year then month then day with no
                    ' separators.
                    .Add("@ContractExpiry#" & DtContractExpiry.DateTime.ToString("yyyyMMdd"))
                    .Add("@SpContractPeriod#" & SpContractPeriod.Text)
                    .Add("@LinkedCashSearchCode#" & LeCashSearchCode.Text)
                    .Add("@LotSize#")
                    .Add("@BaseUnit#" & cTxtBaseUnit.Text)
                    .Add("@UnitOfMeasurement#" & CcboUnitOfMeasurement.Text)
                    .Add("@UnitOfTrading#" & CcboUnitofTrading.Text)
                    .Add("@TradeableLot#" & cTxtTradeableLot.Text)
                    .Add("@NumPrice#" & cTxtNumPrice.Text)
                    .Add("@DPrice#" & cTxtDPrice.Text)
                    .Add("@Denom#" & cTxtDenom.Text)
                    .Add("@Numerator#" & cTxtNumerator.Text)
                    ' An empty Bloomberg code is sent as "-" rather than as an empty value.
                    .Add("@Bloomberg#" & IIf(cTxtBloomberg.Text = "", "-", cTxtBloomberg.Text))
                    .Add("@CusipCode#" & cTxtCUSIP.Text)
                    .Add("@Seedol#" & cTxtSeedol.Text)
                    .Add("@ReutersCode#" & cTxtReuters.Text)
                    ' IIf converts the EditValue text to Boolean, so "True" sends 1 and "False"
                    ' sends 0, and a text that is not a Boolean throws.
                    .Add("@CommoT2T#" & IIf(ChkCommodityT2T.EditValue.ToString, 1, 0))
                    ' The pipe-joined row string built above is sent under this name.
                    .Add("@ExcludeSTTTax#" & sSQL)
                    If chkExcludeSTT.Checked Then
                        .Add("@ExcludeSTT#" & "1")
                    Else
                        .Add("@ExcludeSTT#" & "0")
                    End If
                    .Add("@InclRMSFeeRecovery#" & IIf(ChkRMSFee.EditValue.ToString, 1, 0))
                    .Add("@AgriScrip#" & IIf(ChkAgriScrip.EditValue.ToString, 1, 0))
                    .Add("@CommodityType#" & cmbcommoditygroup.Text)
                    .Add("@UserId#" & gLoginUserId)
                    .Add("@Physical#" & IIf(chkPhysical.EditValue.ToString, 1, 0))
                    .Add("@ShortScripName#" & ctxtShortScripName.Text)
                    .Add("@exchangetoken#" & ctxtexchangetoken.Text)
                    .Add("@ClearingCode#" & ctxtClearingCode.Text)
                    .Add("@BSEFTradingCode#" & ctxtBSEFTradingCode.Text)

                End With
                ' The wait form is hidden before the service call, so it is no longer shown while
                ' the call runs.
                WaitForm.Instance("IsShow", Nothing) = False
                Dim strData As String = ""
                strData = getLdType("LD_DerivativeMasterDelete", para, gSessionId, gToken, gServiceUrls(0), 1)
                ' The reply's first two characters are a status code and the rest is the message
                ' text; any status other than gSelected is a failure.
                If strData.Substring(0, 2) <> gSelected Then
                    ' A failure mentioning LD_SPELPRD gets a fixed message about the logical date,
                    ' and every failure returns before any form state is changed.
                    If strData.Contains("LD_SPELPRD").ToString Then
                        XtraMessageBox.Show("Date passed is before Logical Date. Delete from Scheduler Attendence Screen", gCCMService, MessageBoxButtons.OK)
                    Else
                        XtraMessageBox.Show(strData.Remove(0, 2), gCCMService, MessageBoxButtons.OK)
                    End If
                    Return
                Else
                    ' On success the service message is shown and then the form is reset.
                    Dim dr As DialogResult = XtraMessageBox.Show(strData.Remove(0, 2), gCCMService, MessageBoxButtons.OK)
                End If
                ' The SL tick column is made read-only again after the delete.
                GrVwFirmNumber.Columns("SL").OptionsColumn.AllowEdit = False
                objToolBarFunctions.LD_EnableDisableToolBar(LDBarManager, gDeleteRecord)
                objCommonFunctions.LD_EnableChange(Me, False)
                dnFillDisplay.Enabled = True
                funEnableList()
                ' Only in retrieve mode is the grid itself also set to non-editable.
                If funCallTypeDelete = gRetrieveRecord Then
                    grVwDerivativesMast.OptionsBehavior.Editable = False
                End If
                ' Setting funCallTypeDelete to "Delete" before the two refresh calls means a later
                ' DeleteRecord takes the lookup path, not the Add one.
                funCallTypeDelete = "Delete"
                Add_Derivative_Instrument(cTxtSearchCode.Text, Nothing)
                AddDeriNoninst(cTxtSearchCode.Text, Nothing)
            Else
                XtraMessageBox.Show("No Record To Delete.", gCCMService, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            ' Every exception raised above, including an empty lookup table or a short firm
            ' number, is passed to clsException with this form.
            clsException(ex, Me)
        End Try
    End Sub

End Class

' Loads, shows, checks and saves exchange-creation records on this form. DisplayRecord takes a row
' of moDataTable, reloads the record by its code, picks the row for a requested firm number, and
' fills the editors, the firm grid and the navigator position. SetFormLeft_Edit prepares the form
' through SetCommontextbox, which sets the shared text-box and code-exists settings before filling
' the firm list and lookups. CheckMaster checks the mandatory fields one by one, and DoCheck_Dump
' packs the editor values into parameters and saves them. Option Compare Text makes string
' comparisons here case-insensitive, which includes the firm-number match and the version-prefix
' test.
Option Compare Text
Option Explicit On
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.CodeParser
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraEditors.TextEdit
Imports TORVEDOR
Imports DevExpress.DocumentServices.ServiceModel.DataContracts
Imports DevExpress.Compression

Partial Public Class FrmLdExchangeCreation
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole


    ''' <summary>
    ''' Lnstr is a row index into moDataTable and also the navigator position; pFirmNo chooses which
    ''' of the reloaded rows fills the editors.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        Dim prkey As String


        ' Exits before Rows(Lnstr) is read, so an empty list leaves the form as it is.
        If moDataTable.Rows.Count = 0 Then Exit Sub

        Dim strDisplayQuery As String
        Dim mdttemp As DataTable

        strDisplayQuery = GetDisplayQuery()


        If moDataTable.Rows.Count > 0 Then
            ' The selected row's code is the key for the detailed query, which replaces the
            ' display query built above.
            prkey = moDataTable.Rows(Lnstr).Item(CmCFI.Code)
            strDisplayQuery = getLDExchangecreation(gcEnumInstr, Fill.Code, prkey, gcModule)

        End If

        ' The result can hold several rows for the same code, told apart by firm number, as the
        ' filter below relies on.
        mdttemp = L_FxGetDataTable(strDisplayQuery, gcModule)


        If mdttemp.Rows.Count = 0 Then Exit Sub

        Try

            ' Clears all controls and the firm checklist first, so values from the previously
            ' shown record do not remain when a field is empty here.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)
            ' Row 0 is used when pFirmNo is Nothing or no row matches. The stored firm number is
            ' trimmed before comparing, but pFirmNo is not.
            Dim intRowNo As Integer = 0
            If Not pFirmNo Is Nothing Then
                Dim lstFirms = (From firm As DataRow In mdttemp.Rows
                    Where firm.Item(ExchangeCreation.FirmNo).ToString.Trim = pFirmNo
                    Select firm).ToList()
                If lstFirms.Count > 0 Then
                    intRowNo = mdttemp.Rows.IndexOf(lstFirms(0))
                End If
            End If

            ctxtExchangeCode.Text = L_CIMStr(Of String)(mdttemp.Rows(intRowNo).Item(CmCFI.Code))
            CtxtExchangeName.Text = L_CIMStr(Of String)(mdttemp.Rows(intRowNo).Item(CmCMN.Name))
            leOperationType.RefreshEditValue()
            leOperationType.EditValue = L_CIMStr(Of String)(mdttemp.Rows(intRowNo).Item(ExchangeCreation.OperationType)).ToEnum
            cboDownloadCode.Text = L_CIMStr(Of String)(mdttemp.Rows(intRowNo).Item(ExchangeCreation.DownLoadCode))
            ctxtWapOption.Text = L_CIMStr(Of String)(mdttemp.Rows(intRowNo).Item(ExchangeCreation.WapOption))
            cboSegmentPermitted.Text = L_CIMStr(Of String)(mdttemp.Rows(intRowNo).Item(ExchangeCreation.SegmentPermitted))
            ntxtOrderPreference.Text = L_CIMStr(Of String)(mdttemp.Rows(intRowNo).Item(ExchangeCreation.OrderPreference))
            ntxtMarginPreference.Text = L_CIMStr(Of String)(mdttemp.Rows(intRowNo).Item(ExchangeCreation.MarginPreference))
            ntxtftexchangecode.Text = L_CIMStr(Of String)(mdttemp.Rows(intRowNo).Item(ExchangeCreation.FTExchangeCode))
            ntxtftapiexchangecode.Text = L_CIMStr(Of String)(mdttemp.Rows(intRowNo).Item(ExchangeCreation.FTAPIExchangeCode))
            leCCCMCode.RefreshEditValue()
            leCCCMCode.EditValue = L_CIMStr(Of String)(mdttemp.Rows(intRowNo).Item(ExchangeCreation.CCCMCode)).ToEnum
            ctxtMembershipCode.Text = L_CIMStr(Of String)(mdttemp.Rows(intRowNo).Item(ExchangeCreation.MembershipCode))
            ctxtClearingCode.Text = L_CIMStr(Of String)(mdttemp.Rows(intRowNo).Item(ExchangeCreation.ClearingCode))


            ' Only the chosen row's firm number sets the firm details, while SetSelect receives
            ' the whole reloaded table for the firm grid.
            FillAndSetFirmDetails(mdttemp.Rows(intRowNo).Item(ExchangeCreation.FirmNo).ToString.Trim())
            SetSelect(mdttemp, grVwFirmDetails)
            If Not pFirmNo Is Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            ' Focuses the matching row in the all-data grid by code and firm, and the navigator is
            ' then set to Lnstr.
            FocusProperRow_GrvAlldata(CmCFI.Code, ctxtExchangeCode.Text, pFirmNo, Nothing, Nothing)
            mnuBarAutomate.DNFillDisplay.Position = Lnstr

        Catch ex As Exception
            L_subShowErrorMessage(ex, Me)
        Finally
            ' Runs on success and on error, so the temporary table is always disposed.
            mdttemp.Dispose()
            mdttemp = Nothing
        End Try


    End Sub

    Private Sub SetFormLeft_Edit()
        ' The menu parent is set and the CSV helper is created before SetCommontextbox, which uses
        ' that helper for the lookups.
        mnuBarAutomate.mnuParentFrm = My.Forms.FrmMain.mnuexchangecreation
        moFormInstrumentCSV = New clsFormInstrumentCSV
        SetCommontextbox()
        Filldnfilldisplay()
    End Sub

    Private Sub SetCommontextbox()
        SetTextBox()
        SetCodeExis()
        ' The sub-group layout uses the form's own style controller.
        LayCtrlSubGroup.StyleController() = StyleController()

        ' The firm grid is cleared before the firm list is filled with no filter arguments.
        L_ClearCheckedComboBoxEdit(grVwFirmDetails)
        Call FillFirmDetails(Nothing, Nothing)

        moFormInstrumentCSV.FillLookUpOperationType(leOperationType)
        moFormInstrumentCSV.FillLookUpCCCMCode(leCCCMCode)
        OperationRole.SetOperationRole(Of LDExchangeCreation)(Me)

    End Sub

    Private Sub SetTextBox()
        ' Points the base-class code, name and select-check references at this form's controls, so
        ' shared base code works on them.
        TxtCode = ctxtExchangeCode
        TxtName = CtxtExchangeName
        RepChkEdit = RepChkSelect
    End Sub
    Private Sub SetCodeExis()
        ' The code-exists check looks up the entered code in the holiday table's exchange-code
        ' column and shows the Name column.
        moCodeExistStruct.CodeColumnName = CLDHoliday.ExchangeCode
        moCodeExistStruct.TableName = mCtblLDHoliday
        moCodeExistStruct.NameShown = CmCMN.Name
    End Sub

    Private Sub GetRecordLayout()
        mnuBarAutomate.moFormLayCtrl = LayCtrlSubGroup
        grVwFirmDetails.OptionsBehavior.Editable = False
        ' Removes the third link of Bar1 and makes the firm grid read-only.
        mnuBarAutomate.Bar1.RemoveLink(mnuBarAutomate.Bar1.ItemLinks(2))
    End Sub

    Private Function DoCheck_Dump(ByRef vldcode As String) As Boolean

        ' Each entry is a parameter prefix joined directly to its value. EditValue objects are
        ' joined as strings, and most text values are trimmed, but code and name are not.
        Dim Lpc As New ArrayList
        Lpc.Add(CmCFI.Firm_No)
        Lpc.Add(CmCFI.FirmID & Firms)
        ' Needs a firm code of at least four characters, because Substring(0, 4) throws on a
        ' shorter one.
        Lpc.Add(CmCFI.FirmCode & L_GetFirmCode.Substring(0, 4))
        Lpc.Add(ExchangeCreationParam.Code & ctxtExchangeCode.Text)
        Lpc.Add(ExchangeCreationParam.Name & CtxtExchangeName.Text)
        Lpc.Add(ExchangeCreationParam.OperationType & leOperationType.EditValue)
        Lpc.Add(ExchangeCreationParam.DownLoadCode & cboDownloadCode.Text.Trim)
        Lpc.Add(ExchangeCreationParam.WapOption & ctxtWapOption.Text.Trim)
        Lpc.Add(ExchangeCreationParam.SegmentPermitted & cboSegmentPermitted.Text.Trim)
        Lpc.Add(ExchangeCreationParam.OrderPreference & ntxtOrderPreference.Text.Trim)
        Lpc.Add(ExchangeCreationParam.MarginPreference & ntxtMarginPreference.Text.Trim)
        Lpc.Add(ExchangeCreationParam.FTExchangeCode & ntxtftexchangecode.Text.Trim)
        Lpc.Add(ExchangeCreationParam.Category_FirmNo & mCucat)
        Lpc.Add(ExchangeCreationParam.FTAPIExchangeCode & ntxtftapiexchangecode.Text.Trim)
        Lpc.Add(ExchangeCreationParam.CCCMCode & leCCCMCode.EditValue)
        Lpc.Add(ExchangeCreationParam.MembershipCode & ctxtMembershipCode.Text.Trim)
        Lpc.Add(ExchangeCreationParam.ClearingCode & ctxtClearingCode.Text.Trim)

        Dim lstrResults As Object
        ' Saves in Add mode with the master connection, the operator and the first user-info
        ' entry.
        lstrResults = L_funcSpSaveAMTBASE(CMTP.Add, Lpc, gcMstrConnection, gcOperator, gcUserInfo(0), 1L)

        Dim lstrTable() As String = Split(lstrResults, gcFiller)

        ' A result that starts with the version string counts as success. For a result of that
        ' prefix, gcFiller and then the code, the piece after the first filler, trimmed, is
        ' returned in vldcode. Any other result is shown whole as a message and returns False.
        If lstrResults.Substring(0, 2) <> L_GetVersion_Str Then
            Dim lResult As DialogResult = L_ShowMessageBox(lstrResults, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            vldcode = lstrTable(1).Trim
            Return True
        End If

    End Function


    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, showing a tooltip on that
    ''' control. The code-exists check runs only after the code is non-empty and does not start with
    ''' gcRLPFra.
    ''' </summary>
    Private Function CheckMaster() As Boolean

        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, Description.CheckOneItem, Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If ctxtExchangeCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtExchangeCode, Description.CheckCode, Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        ' Code and name both reject a gcRLPFra prefix and show the same CheckCode1 message.
        If ctxtExchangeCode.Text.StartsWith(gcRLPFra) Then
            moCcmTooltip.ShowToolTip(ctxtExchangeCode, Description.CheckCode1, Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If CheckCodeExist(Nothing) = False Then Return False
        If CtxtExchangeName.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(CtxtExchangeName, Description.CheckName, Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If CtxtExchangeName.Text.StartsWith(gcRLPFra) Then
            moCcmTooltip.ShowToolTip(CtxtExchangeName, Description.CheckCode1, Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        ' The lookups are checked by their display text, so an empty text fails even if an edit
        ' value is set.
        If leOperationType.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(leOperationType, Description.CheckText, Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If leCCCMCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(leCCCMCode, Description.CheckCCCMCode, Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If cboDownloadCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(cboDownloadCode, Description.CheckMandatoryText, Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If ctxtWapOption.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtWapOption, Description.CheckWapOption, Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If ntxtOrderPreference.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ntxtOrderPreference, Description.CheckOrderPreference, Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        Return True
    End Function

    Public Overrides Sub FocusRowChanged(e As FocusedRowChangedEventArgs)
        ' Finds the record for the focused all-data row by building a CODE filter and passing its
        ' firm number, so DisplayRecord-style selection can pick the right firm.
        Dim row As DataRow = grVWAllData.GetFocusedDataRow()
        Dim lPK As String = row(CmCFI.Code).ToString
        Dim strFirmNo As String = row(ExchangeCreation.FirmNo).ToString
        FindIndex(String.Format("CODE='{0}'", lPK), strFirmNo, True, True)

    End Sub

End Class

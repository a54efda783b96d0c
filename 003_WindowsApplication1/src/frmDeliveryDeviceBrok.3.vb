' Handles the toolbar operations of the broking-details form (add, edit, save, delete, browse and
' find) and chains the ranges in the slab grid. Add and edit prepare the form, and save and delete
' both go through CommonSave, then CommonAfterOperation on grVwFirmDetails once it succeeds.
' Browse and find build a query with objLDcommon.getDeliveryDeviceBrok, show a dialog and split
' its return string on DefDelimeter. The second part is then passed to FindIndex as a "Firm_No:"
' key. Option Compare Text makes string comparisons such as BrowHead = "Firm_no" ignore case.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmDeliveryDeviceBrok
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    ''' <summary>
    ''' Source of the browse and find queries, called with mode 1 for browse and 3 for find.
    ''' </summary>
    Private objLDcommon As TORVEDOR.clsLdmasterdetails
    Public WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit

    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        Dim ctlitem As Control
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ' The first argument is 1 here and 0 in frmEdit; the other arguments match.
        CommonFrmAdd(1, 1, 0, 0, 0)
        grconFirmDetails.DataSource = Nothing
        chkIsBrokDefault.Checked = False
        chkCboEditFirmNo.Enabled = True
        ' The firm selector is cleared and enabled only on add, since frmEdit disables it.
        ClearCheckedListBox(chkCboEditFirmNo)

        ctlitem = chkCboEditFirmNo
        ctlitem.Focus()

        ' Passing Nothing for e makes the handler return at its first guard, so nothing in the
        ' slab grid changes.
        grVwDelbrok_CellValueChanged(Nothing, Nothing)

        grVwDelbrokslab.OptionsBehavior.Editable = True

    End Sub

    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        CommonFrmAdd(0, 1, 0, 0, 0)
        grVwFirmDetails.OptionsBehavior.Editable = True
        grVwDelbrokslab.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtBrokDesc.Focus()
    End Sub

    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        Dim lsSaveResult As String = String.Empty
        ' The message box below shows whenever lsSaveResult is non-empty, whether or not
        ' CommonSave succeeded.
        If CommonSave(lsSaveResult) Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not lsSaveResult.Equals(String.Empty) Then
            Dim lsmessage As DialogResult = ShowMessageBox(lsSaveResult, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

        End If
    End Sub

    Public Sub frmSave() Implements IZensatroOperation.frmSave

        ' Yes saves, No discards through CommonAfterOperation, and Cancel does nothing, leaving
        ' the form in its current mode.
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            ' Commits the cell still being edited so that validateGridSlab checks the typed value.
            grVwDelbrokslab.PostEditor()

            If Not validateGridSlab() Then
                Exit Sub
            End If

            Dim lsSaveResult As String = String.Empty
            If CommonSave(lsSaveResult) Then
                ' Falls back to a fixed text when CommonSave succeeds without returning a message.
                Dim lsmessage As DialogResult = ShowMessageBox(IIf(lsSaveResult.Equals(String.Empty), "That Record Has Been Saved", lsSaveResult), , MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                CommonAfterOperation(grVwFirmDetails)
            End If

        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then

            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then

        End If

    End Sub

    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        Dim lsquery As String = objLDcommon.getDeliveryDeviceBrok(msInstCode, 1, , , BrowHead, BrowValueField)

        Dim lFrmCommonBrowse As New FrmCommonBrowse
        With lFrmCommonBrowse
            .pcBrowFormCap = "Broking Details Browse"
            .pcColWidth = "Firm No;120; Firm Name;495"
            .pcBrowQuery = lsquery
            ' Under Option Compare Text this matches "Firm_No" in any letter case.
            If BrowHead = "Firm_no" Then
                .pcBrowseInputString = "Firm_No;130; Firm Name;485"
            Else
                .pcBrowseInputString = "Firm_name;130; Firm Name;485"
            End If

            .mbmultivalue = True
            .ShowDialog(Me)
        End With


        ' Stops here when the dialog returns no string.
        If lFrmCommonBrowse.pcBrowRetString Is Nothing Then Exit Sub

        With lFrmCommonBrowse
            Dim lsmultistr() As String = Split(lFrmCommonBrowse.pcBrowRetString, DefDelimeter)

            ' At least two parts are needed: part 0 is passed as FindIndex's second argument and
            ' part 1 becomes the Firm_No key.
            If lsmultistr.Count > 1 Then
                Dim lsfindstring As String = "Firm_No:" & lsmultistr(1) & ""
                FindIndex(lsfindstring, lsmultistr(0), True, False)
            End If

        End With

    End Sub

    Public Sub frmFind() Implements IZensatroOperation.frmFind
        Dim lsquery As String = objLDcommon.getDeliveryDeviceBrok(msInstCode, 3, , , BrowHead, BrowValueField)
        Dim lsMultiVal() As String
        If BrowValueField = "InString" Then
            ' For "InString" the query is decrypted and only the text before the first colon is
            ' kept as the search SQL.
            lsquery = CommonCryptoEngine.DecryptSql(lsquery, "LD")
            lsMultiVal = Split(lsquery, ":")
            lsquery = lsMultiVal(0)
        End If

        Dim lFrmCommonSearch As New frmCommonSearch
        With lFrmCommonSearch
            .pcSearchFormCap = "Broking Browse"
            .pcColWidth = "Firm No;150;Firm Name;600"
            .Height = 348
            .SearchSQL = lsquery
            If BrowHead = "Firm_No" Then
                .SearchFiledsList = "Firm_No;150; Firm Name;600"
            Else
                .SearchFiledsList = "Firm_name;150; Firm Name;600"
            End If
            .ShowDialog(Me)
        End With

        ' Same split and key format as frmBrowse.
        Dim lsmultistr() As String = Split(lFrmCommonSearch.pcSearchRetString, DefDelimeter)
        If lsmultistr.Count > 1 Then
            FindIndex(String.Format("Firm_No:{0}", lsmultistr(1)), lsmultistr(0), True, False)
        End If
    End Sub

    Public Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub
    Public Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub

    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub


    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("Broking Details Head Office", "", "frmDeliveryDeviceBrok", Me)
    End Function

    Private Sub grVwDelbrok_CellValueChanged(sender As Object, e As CellValueChangedEventArgs)
        If e Is Nothing Then Exit Sub
        ' Only edits to To_Value drive the chaining. Other columns are ignored.
        If e.Column.FieldName <> "To_Value" Then Exit Sub

        ' Reads the focused row rather than the row from e, so the two must be the same row.
        Dim ldr As Object = grVwDelbrokslab.GetFocusedRow()

        If ldr("To_Value").ToString.Trim.Equals(String.Empty) = True Then
            Exit Sub
        Else

            ' Val takes the numeric value of the cell. A To_Value of 100 gives 100.01 as the next
            ' row's starting value.
            Dim curToValue As Decimal = Val(ldr("To_Value")).ToString.Trim
            Dim fromValue As Double = Convert.ToDouble(curToValue) + 0.01

            ' Writes to the row after the edited one, so each slab starts one hundredth above the
            ' previous slab's end.
            grVwDelbrokslab.SetRowCellValue(e.RowHandle + 1, CONST_From_Value, fromValue)
        End If
    End Sub

End Class

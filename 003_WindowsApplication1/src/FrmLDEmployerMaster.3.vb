' Handles the toolbar operations of a form that manages employer records and the firm rows in a
' grid beneath them. Browse and Find each open a shared picker dialog with a query from
' GetDisplayQuery. They split the returned string and pass the second part, as an employer-name
' filter, together with the first part to FindIndex. Save and Delete both call SaveData and then
' CommonAfterOperation to reset the firm grid. Option Compare Text makes the "=" string tests
' below case-insensitive, so "oracle" or "ce" would also match.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Util
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.ViewInfo
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Framework
Imports CCMService.Authentication
Partial Public Class FrmLDEmployerMaster
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole
    Private pcBrowQuery As String

#Region "Browse"
    Private Sub IZensatroOperation_FrmBrowse() Implements IZensatroOperation.frmBrowse
        pcBrowQuery = ""
        Dim lcBrowQuery As String = GetDisplayQuery(2)

        Dim FrmListBrowse As New FrmCommonBrowse
        With FrmListBrowse
            .pcBrowFormCap = "Browse - " + Text
            .pcColWidth = "EmployerName_50_100"
            .pcBrowQuery = lcBrowQuery
            .pcBrowseInputString = "EmployerName and EmployerCode"
            .mbmultivalue = True
            Dim dlgResult As DialogResult = .ShowDialog(Me)
            ' Closing the dialog without a choice leaves pcBrowRetString as Nothing, so the method
            ' returns before Split.
            If .pcBrowRetString Is Nothing Then
                Exit Sub
            End If
        End With
        ' The result is "^"-delimited: part 0 goes to FindIndex and part 1 is the employer name. A
        ' result with fewer than two parts is ignored. Doubling quotes turns O'Neil into O''Neil,
        ' so the name stays inside the SQL literal.
        Dim pcBrowRetStringArr = Split(FrmListBrowse.pcBrowRetString, "^")
        If pcBrowRetStringArr.Count > 1 Then
            Dim pcFindQuery = "and EmployerName ='" & pcBrowRetStringArr(1).Replace("'", "''") & "' "
            Me.FindIndex(pcFindQuery, pcBrowRetStringArr(0), True, False)
        End If

    End Sub

#End Region

#Region "Find"
    Private Sub IZensatroOperation_FrmFind() Implements IZensatroOperation.frmFind
        pcBrowQuery = ""
        Dim lcBrowQuery As String = GetDisplayQuery(3)

        ' For Oracle the query is decrypted and cut at its first " from " (any case), so "select
        ' a, b from t" becomes "select a, b" before it is handed to the search dialog.
        If mcLdcomDBType = "Oracle" Then
            Dim pcBrowQuery_temp = CCMService.Common.CommonCryptoEngine.DecryptSql(lcBrowQuery, "N")
            Dim pcBrowArr = Split(pcBrowQuery_temp, " from ", -1, CompareMethod.Text)
            lcBrowQuery = pcBrowArr(0)
        End If

        Dim FrmSearch As New frmCommonSearch
        FrmSearch.pcSearchFormCap = "Browse - Employer Master"
        With FrmSearch
            .pcColWidth = "EmployerName_50_100"
            .Height = 348
            .SearchSQL = lcBrowQuery
            .OrderBy = Me.GetOrderBy
            .SearchFiledsList = "*EmployerName and EmployerCode"
            .ShowDialog(Me)
        End With
        ' The search dialog separates its returned values with Chr(12) instead of "^", but they
        ' are used in the same way as in Browse.
        Dim pcSearchRetStringArr = Split(FrmSearch.pcSearchRetString, Chr(12))
        If pcSearchRetStringArr.Count > 1 Then
            Dim pcFindQuery = "and EmployerName ='" & pcSearchRetStringArr(1).Replace("'", "''") & "' "
            Me.FindIndex(pcFindQuery, pcSearchRetStringArr(0), True, False)
        End If


    End Sub
#End Region
#Region "Delete"
    Private Sub IZensatroOperation_FrmDelete() Implements IZensatroOperation.frmDelete
        Dim pcErrMsg As String = String.Empty
        Dim mbDlgResult As Boolean
        ' Delete goes through SaveData as well. The grid is reset only when SaveData succeeds, but
        ' any message it returns is shown either way.
        mbDlgResult = SaveData(pcErrMsg)
        If mbDlgResult Then
            Me.CommonAfterOperation(grVwFirmDetails)
        End If
        If pcErrMsg.Equals(String.Empty) = False Then
            Dim dlgResult As DialogResult = ShowMessageBox(pcErrMsg, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If

    End Sub
#End Region
#Region "Edit & Save"

    Private Sub IZensatroOperation_FrmEdit() Implements IZensatroOperation.frmEdit
        ' During an edit the code and firm selector stay locked, so only the other fields and the
        ' grid can change.
        ctxtEmployerCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtEmployerName.Focus()
    End Sub

    Private Sub IZensatroOperation_FrmSave() Implements IZensatroOperation.frmSave
        ' The toolbar's prompt result decides the path. Yes checks for duplicates and then saves.
        ' No resets the form without saving. Cancel returns and leaves the form in edit state.
        If (mnuBarAutomate.msgBoxResult = DialogResult.Yes) Then
            Dim bChkDlct = CheckDuplicate()
            If bChkDlct = False Then
                Exit Sub
            End If
            Dim pcErrMsg As String = String.Empty
            If SaveData(pcErrMsg) = True Then
                ' After a successful save, the text shown is whatever SaveData put in pcErrMsg.
                Dim dlgResult As DialogResult = ShowMessageBox(pcErrMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Me.CommonAfterOperation(grVwFirmDetails)
            End If
        ElseIf (mnuBarAutomate.msgBoxResult = DialogResult.No) Then
            Me.CommonAfterOperation(grVwFirmDetails)
        ElseIf (mnuBarAutomate.msgBoxResult = DialogResult.Cancel) Then
            Exit Sub
        End If


    End Sub
#End Region
#Region "Add"
    Private Sub IZensatroOperation_FrmAdd() Implements IZensatroOperation.frmAdd
        ' Add enables the form's controls, empties the firm grid and the checked combo, and clears
        ' the trade-approval box, so a new record starts blank.
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtEmployerCode.Enabled = True
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        'clear checkedcombo values
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
        chkTradeApproval.EditValue = False

    End Sub
#End Region
#Region "Exit"

    Private Sub IZensatroOperation_FrmExcel() Implements IZensatroOperation.frmExcel
    End Sub

    Private Sub IZensatroOperation_FrmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub

    Private Sub IZensatroOperation_FrmExit() Implements IZensatroOperation.frmExit
    End Sub

#End Region

#Region "Get details"

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("EmployerMst", "Employer Master", "Master", Me)
    End Function

#End Region


    Private Sub ntxtMobNo_EditValueChanged(sender As Object, e As EventArgs) Handles ntxtMobNo.EditValueChanged

    End Sub
    Private Sub ctxt_EditValueChanged(sender As Object, e As EventArgs)


    End Sub

    Private Sub grVwFirmDetails_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative handles are not data rows. Rows with status "AU" and users in category CE or
        ' A_ADMIN are left alone. Otherwise FindIndex reloads by the current employer code and the
        ' clicked FirmNo, with its two flags set opposite to Browse and Find.
        If e.RowHandle < 0 Then Exit Sub
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Status").Equals("AU") Then Exit Sub
        If mCucat = "CE" Or mCucat = "A_ADMIN" Then Exit Sub
        Dim Cell_Value = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNo")
        Dim EmployerCode = ctxtEmployerCode.Text

        FindIndex(String.Format(" and EmployerCode = '{0}'", EmployerCode.Replace("'", "''")), Cell_Value, False, True)
    End Sub

End Class

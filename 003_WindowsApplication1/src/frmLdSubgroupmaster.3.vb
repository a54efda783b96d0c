' Keeps sub-group master records, each tied to a firm number, a branch and an interest account,
' and runs add, edit, save, delete, find and browse for them. Saving runs ValidateAllSave, which
' stops at the first bad field and shows a tooltip on it, then WriteSubGroupBalPostFile, then
' shows the text left in lsTarget and resets through CommonAfterOperation. Lookups cascade:
' closing the firm combo clears or reloads the branch list, and closing the branch list reloads
' the interest account list. Find, browse, grid focus and firm-row clicks all end in FindIndex
' with a FIRMNUMBER filter and a sub-group number. Option Compare Text makes = comparisons such as
' mCucat = "COPY" case-insensitive, but String.Equals is not affected.
Option Compare Text
Imports TORVEDOR
Imports CCMService.Common
Imports DevExpress.Utils

Partial Public Class frmLdSubgroupmaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Builds every query text here through getLDSubgroupmaster, which takes Branch, a query number
    ''' and gsDataBase: 1 feeds find, 2 feeds the grid and browse, and 4 feeds the firm list.
    ''' </summary>
    Private moLdSubgrpmas As clsLdmasterdetails
    ''' <summary>
    ''' Cleared to an empty string at the start of each find and browse.
    ''' </summary>
    Private msBrowStringPost As String

#Region "Validation Functions"
    ''' <summary>
    ''' Checks run in a fixed order, and the first failure returns False at once, so the user sees
    ''' one message at a time on the control that needs fixing.
    ''' </summary>
    Private Function ValidateAllSave() As Boolean
        ValidateAllSave = True

        ' Trim makes text of only spaces count as blank, so "   " fails here.
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Firm(s) Can't Be Left Blank", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.BottomLeft, True)
            Return False
        End If

        If ctxtSubGrpCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtSubGrpCode, "Sub-Group Name Can't Be Left Blank", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.BottomLeft, True)
            Return False
        End If

        ' Only the first character is tested and the text is not trimmed, so " %A" or "A%" pass
        ' this check.
        If ctxtSubGrpCode.Text.StartsWith("%") Then
            moCcmTooltip.ShowToolTip(ctxtSubGrpCode, "Sub-Group Name Can't Begin with Special Characters", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.BottomLeft, True)
            Return False
        End If

        ' Runs only after the code is known to be non-empty and not led by %. Any message on
        ' failure comes from CheckCodeExist, because none is shown here.
        If CheckCodeExist(Nothing) = False Then
            Return False
        End If

        If CtxtSubGrpName.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(CtxtSubGrpName, "Sub-Group Value Can't Be Left Blank", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.BottomLeft, True)
            Return False
        End If

        If CtxtSubGrpName.Text.StartsWith("%") Then
            moCcmTooltip.ShowToolTip(CtxtSubGrpName, "Sub-Group Name Can't Begin with Special Characters.", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.BottomLeft, True)
            Return False
        End If

        ' Runs before the branch-chosen test, so an empty branch list reports "No Branch Exists"
        ' rather than asking for a branch.
        If Not ValidateGroupHead(True) Then
            Return False
        End If

        If leBranch.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(leBranch, "Group Should Attached to a Branch.", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.BottomLeft, True) : Return False
        End If

        ' Address lines and pin code are checked last, through shared helpers that alone decide
        ' the result.
        If CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) = False Then
            Return False
        End If

        If PinCodeValidation(ntxtPinCode) = False Then
            Return False
        End If

        Return True
    End Function

    ' Checks for whether the firm has been entered or not
    Private Function ValidateFinancialSubGroup(Optional ByVal psProType As String = "Branch") As Boolean

        ' The test is on the firm combo, whatever the message says. psProType only fills the text,
        ' so the default gives "Financial Year Can't Be Left Blank For Selected Branch.". No icon
        ' is shown, unlike the save checks.
        ValidateFinancialSubGroup = True
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Financial Year Can't Be Left Blank For Selected " + psProType + ".", Nothing, ToolTipLocation.BottomLeft, True)
            ValidateFinancialSubGroup = False
        End If
    End Function

    ' Checks for whether the branch has been entered or not
    Private Function validateBranch() As Boolean

        ' Tests the visible text, not EditValue, so typed text counts as a chosen branch.
        validateBranch = True
        If leBranch.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(leBranch, "Branch Can't Be Left Blank.", Nothing, ToolTipLocation.BottomLeft, True)
            validateBranch = False
        End If
    End Function

    'lValidateMsg flag is for showing Tooltip properly.
    Private Function ValidateGroupHead(ByVal lValidateMsg As Boolean) As Boolean
        ' The branch list's DataSource must be a DataView. The test is on the list having rows, not on a
        ' branch being chosen; a list whose query failed holds no table, so it has no branch either.
        If If(TryCast(leBranch.Properties.DataSource, System.Data.DataView)?.Table?.Rows.Count, 0) = 0 Then
            ' The flag goes straight into ShowToolTip's last argument. Save passes True, and the
            ' dropdown events pass False.
            moCcmTooltip.ShowToolTip(leBranch, "No Branch Exists.", Nothing, ToolTipLocation.BottomLeft, lValidateMsg)
            ValidateGroupHead = False
        Else
            ValidateGroupHead = True
        End If
    End Function

    ' Checks for Interest Code .
    Private Function validateInterestCodeAc(ByVal lValidateMsg As Boolean, Optional ByVal psProType As String = "Firm(s)") As Boolean
        ' If(..., 0) turns a Nothing at any step into 0. A DataSource that is not a DataView, or a
        ' view with no table, reads as no interest account.
        If If(TryCast(leInterestAc.Properties.DataSource, System.Data.DataView)?.Table?.Rows.Count, 0) = 0 Then
            moCcmTooltip.ShowToolTip(leInterestAc, "No Interest A/c Exists For Selected " + psProType + ".", Nothing, ToolTipLocation.BottomLeft, lValidateMsg)
            validateInterestCodeAc = False
        Else
            validateInterestCodeAc = True
        End If
    End Function
#End Region

#Region "Finding the sub-group code depending upon the firm no"
    ''' <summary>
    ''' Keeps only the text before the last space of GetFirmNumber's result, so "105 X" gives "105".
    ''' An empty result is returned as an empty string.
    ''' </summary>
    Private Function GetNewSubGrpCode() As String
        Dim strNewSubGrpCode As String = GetFirmNumber("SUBGRP", mCucat)
        If strNewSubGrpCode.Equals(String.Empty) Then
            Return String.Empty
        Else
            strNewSubGrpCode = strNewSubGrpCode.Substring(0, strNewSubGrpCode.LastIndexOf(" "))
            Return strNewSubGrpCode
        End If
    End Function

#End Region

#Region "Overridden Functions"
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        ' Builds a filter such as FIRMNUMBER = '7' from the focused row and passes its
        ' SUB_GROUPNO, so moving in the grid repositions the form on that record.
        Dim row As DataRow = grVWAllData.GetFocusedDataRow
        Dim sFynumber As String = row("FIRMNUMBER").ToString()
        Dim sSubGroupCode As String = row("SUB_GROUPNO").ToString()
        FindIndex(String.Format("FIRMNUMBER = '{0}'", sFynumber), sSubGroupCode, True, True)
    End Sub

    ''' <remarks>Method for filling the DN Fill Dispaly.
    ''' </remarks>
    Public Overrides Sub FillDNFillDisplay()
        ' The only column name passed to the firm checked list is FIRMNUMBER.
        Dim Titles() As String = {"FIRMNUMBER"}

        Dim sTempSql As String = moLdSubgrpmas.getLDSubgroupmaster(Branch, 4, "", "", "", "", gsDataBase)
        FillDNFillDisplay(sTempSql, Titles, chkCboEditFirmNo, gsDataBase)

    End Sub

    ''' <summary>
    ''' Loads entire data from the form
    ''' </summary>
    ''' <remarks>refer grid views for the loaded data. The display control appears blank </remarks>
    Public Overrides Sub GetAllData()
        ' The base class loads the data first, so BestFitColumns sizes the columns to the rows
        ' actually shown.
        MyBase.GetAllData()
        grVWAllData.BestFitColumns()
    End Sub

    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        ' 3 (used by frmFind) selects query 1. Any other value, including the default 2 used by
        ' browse, selects query 2.
        If lnQuerySeq.Equals(3) Then            ' it may be for Data Population to GridBrowseDataTable 
            Return moLdSubgrpmas.getLDSubgroupmaster(Branch, 1, "", "", "", "", gsDataBase)
        Else                                       ' your data what to show  in grid
            Return moLdSubgrpmas.getLDSubgroupmaster(Branch, 2, "", "", "", "", gsDataBase)
        End If
    End Function

    ''' <summary>
    ''' Code to orderby the query from grid
    ''' </summary>
    ''' <returns>OrderBy field for the grid data</returns>
    ''' <remarks>Order by should be appended after the GetDisplayQuery field</remarks>
    Public Overrides Function GetOrderBy() As String
        ' TO_NUMBER sorts sub-group numbers as numbers, so "2" comes before "10". A text sort
        ' would put "10" first.
        Return "ORDER BY TO_NUMBER(SUB_GROUPNO)"
    End Function

#End Region

#Region "Events"

    Private Sub ctxtSubGrpCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtSubGrpCode.KeyPress
        ' The key press arguments are handed over so the helper can act on the typed key.
        Dim lnReturn As Object = moCcmValidation.ValidateSpecialChars(e)
    End Sub

    Private Sub frmLdSubgroupmaster_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    Private Sub frmLdSubgroupmaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Lets load all the Firm Details at the very first, so that the list box has values populated.
        LoadFirmDetails()
    End Sub

    Private Sub ntxtPinCode_onlyNumeric(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ntxtPinCode.KeyPress
        Dim lnReturn As Boolean = moCcmValidation.ValidateNumber(e, True, True)
    End Sub

    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick

        ' Negative handles are not data rows (group or auto-filter rows, for example), so no cell
        ' is read from them.
        If e.RowHandle < 0 Then Exit Sub

        ' A row whose CH cell equals the text "False" is ignored. In COPY or MODIFY mode, matched
        ' case-insensitively, no click repositions, so the record being copied or modified stays
        ' on screen.
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "CH").Equals("False") Then  ' it is not time for edit command.

            Exit Sub

        ElseIf mCucat = "COPY" Or mCucat = "MODIFY" Then
            Exit Sub
        End If

        Dim lsSubGrpNo As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "SUB_GROUPNO")
        Dim txt As String = Convert.ToString(grVwFirmDetails.GetRowCellValue(e.RowHandle, "FIRMNUMBER"))
        ' Same filter shape as FocusRowChanged, but with False as the third FindIndex argument.
        FindIndex(String.Format("FIRMNUMBER = '{0}'", txt), lsSubGrpNo, False, True)
    End Sub

    ''' <summary>
    ''' Runs when the firm dropdown closes. An empty firm choice clears both EditValue and Text of
    ''' branch and interest account, so no value from an earlier firm remains.
    ''' </summary>
    Private Sub chkCboEditFirmNo_Changed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            leBranch.EditValue = Nothing : leBranch.Text = String.Empty
            leInterestAc.EditValue = Nothing : leInterestAc.Text = String.Empty
            Exit Sub
        End If
        ' Called directly with Nothing arguments to reload the branch list for the new firms. The
        ' list check that follows then shows "No Branch Exists" if it came back empty.
        leBranch_Enter(Nothing, Nothing)
        If ValidateGroupHead(False) = False Then
        End If
    End Sub

    Private Sub leBranch_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles leBranch.Closed
        ' With no firm chosen nothing reloads. Otherwise the interest account handler runs with
        ' three Nothing arguments, and then its list is checked.
        If Not ValidateFinancialSubGroup("Branch") Then Exit Sub
        leInterestAc_EditValueChanged(Nothing, Nothing, Nothing)
        Dim lnReturn As Boolean = validateInterestCodeAc(False, "Branch")
    End Sub

    Private Sub leBranch_Popup(sender As Object, e As EventArgs) Handles leBranch.Popup
        Dim lnReturn As Boolean = ValidateFinancialSubGroup("Branch")
    End Sub

    Private Sub leBranch_KeyDown(sender As Object, e As KeyEventArgs) Handles leBranch.KeyDown
        ' Only Up, Down and Space are dealt with; every other key passes through untouched.
        If Not (e.KeyCode = Keys.Up OrElse
                e.KeyCode = Keys.Down OrElse
                e.KeyCode.Equals(Keys.Space)) Then Exit Sub

        If (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or e.KeyCode.Equals(Keys.Space)) Then
            Dim lnReturn As Boolean = ValidateGroupHead(False)
        End If

        ' Only Up and Down are swallowed when no firm is chosen, which stops the editor stepping
        ' through values. Space only triggers the list check above.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            If ValidateFinancialSubGroup("Branch") = False Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub leBranch_MouseWheel(sender As Object, e As MouseEventArgs) Handles leBranch.MouseWheel
        ' While the popup is open the wheel scrolls the list, so no check is made.
        If leBranch.IsPopupOpen Then Exit Sub
        If ValidateFinancialSubGroup("Branch") = False Then
            ' Marking the DevExpress mouse arguments handled stops the wheel from changing the
            ' branch when no firm is chosen.
            DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
        Else
            Dim lnReturn As Boolean = ValidateGroupHead(False)
        End If
    End Sub

    Private Sub leBranch_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles leBranch.ButtonClick
        If ValidateFinancialSubGroup("Branch") = False Then Exit Sub
        Dim lnReturn As Boolean = ValidateGroupHead(False)

    End Sub

    ''' <summary>
    ''' Needs a firm and then branch text. If EditValue is still Nothing, the message names
    ''' "Subgroup" instead of "Branch".
    ''' </summary>
    Private Sub leInterestAc_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles leInterestAc.ButtonClick
        If ValidateFinancialSubGroup("Branch") = False Then Exit Sub

        If validateBranch() = False Then Exit Sub
        If leBranch.EditValue Is Nothing Then
            Dim lnReturn As Boolean = validateInterestCodeAc(False, "Subgroup")
        Else
            Dim lnReturn As Boolean = validateInterestCodeAc(False, "Branch")
        End If
    End Sub

    Private Sub leInterestAc_Popup(sender As Object, e As EventArgs) Handles leInterestAc.Popup
        If ValidateFinancialSubGroup("Branch") = False Then Exit Sub

        Dim lnReturn As Boolean = validateBranch()
    End Sub

    Private Sub leInterestAc_KeyDown(sender As Object, e As KeyEventArgs) Handles leInterestAc.KeyDown

        ' Unlike the branch editor, any of these three keys is swallowed when firm or branch is
        ' missing, and firm is tested first.
        If Not (e.KeyCode = Keys.Up OrElse
                e.KeyCode = Keys.Down OrElse
                e.KeyCode.Equals(Keys.Space)) Then Exit Sub

        If ValidateFinancialSubGroup("Branch") = False Then
            e.Handled = True : Exit Sub
        End If
        If validateBranch() = False Then
            e.Handled = True : Exit Sub
        End If
        If (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or e.KeyCode.Equals(Keys.Space)) Then
            Dim lnReturn As Boolean = validateInterestCodeAc(False, "Branch")
        End If

        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
        End If
    End Sub

    Private Sub leInterestAc_MouseWheel(sender As Object, e As MouseEventArgs) Handles leInterestAc.MouseWheel
        ' Same order as the key handler: popup open, then firm, then branch. A failed test
        ' swallows the wheel event.
        If leInterestAc.IsPopupOpen Then Exit Sub
        If ValidateFinancialSubGroup("Branch") = False Then
            DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            Exit Sub
        End If
        If validateBranch() = False Then
            DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            Exit Sub
        End If
        Dim lnReturn As Boolean = validateInterestCodeAc(False, "Branch")

    End Sub

#End Region

#Region "Interface Implementation"
    ''' <summary>
    '''               Saving routing is called from child forms depending upon Add/Edit mode
    '''           
    ''' </summary>
    ''' <remarks>
    '''     User specified SQL insert/Update command should be WriteSubGroupBalPostFile method
    ''' </remarks>
    Private Sub frmSave() Implements IZensatroOperation.frmSave
        ' msgBoxResult comes from the menu bar. Yes validates and writes, No resets through
        ' CommonAfterOperation without writing, and Cancel leaves the form as it is.
        If mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Yes Then
            If ValidateAllSave() = False Then
                Exit Sub
            End If
            Dim lsTarget As String = String.Empty
            ' When the write fails there is no message and no reset, so the entries stay on screen
            ' for correction.
            If Not WriteSubGroupBalPostFile(lsTarget) Then Exit Sub
            Dim loMsgBoxResult As DialogResult = MsgBoxWithCheckBoxEx(lsTarget, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Cancel Then
        End If
    End Sub

    ''' <summary>
    ''' Add routine for Master forms
    ''' </summary>
    ''' <remarks>Method contains the controls that required to be enabled/disabled and cleared accoridng to Add/Edit/Save command states handled by mnuBarAutomate</remarks>
    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        ' Enables the form's controls, then explicitly re-enables the code and firm combo that
        ' frmEdit disables, and empties the firm grid and firm selection.
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtSubGrpCode.Enabled = True
        grconFirmDetails.DataSource = Nothing : chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        ' Focus starts on firms because the branch and interest lookups depend on the firm choice.
        chkCboEditFirmNo.Focus()
    End Sub

    ''' <summary>
    ''' Delete rouitne for Master forms
    ''' </summary>
    ''' <remarks>Method contains the controls that required to be enabled/disabled and cleared accoridng to Add/Edit/Save command states handled by mnuBarAutomate</remarks>
    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        ' The reset runs only on success, but the message is shown whenever lsTarget holds text.
        Dim lsTarget As String = String.Empty
        If WriteSubGroupBalPostFile(lsTarget) = True Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not lsTarget.Equals(String.Empty) Then MsgBoxWithCheckBoxEx(lsTarget, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
    End Sub

    ''' <summary>
    ''' Edit routine for Master Forms
    ''' </summary>
    ''' <remarks>Holds command states while in edit mode</remarks>
    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        ' Firm and sub-group code are locked because they are the two values used to locate a
        ' record, and the firm grid becomes editable for the change.
        ctxtSubGrpCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        CtxtSubGrpName.Focus()
    End Sub

    ''' <summary>
    ''' Find functionality for Master forms
    ''' </summary>
    ''' <remarks>Find control is to be populated from query which should normally be along the lines of the multiline query specified in GetDisplayQuery function.
    ''' Finding records depends directly upon the find query implemented inside the frmcommon Search modal form. Find query can be modified in the frmCommonSearch form 
    ''' </remarks>
    Private Sub frmFind() Implements IZensatroOperation.frmFind
        msBrowStringPost = ""
        Dim lsQuery As String = GetDisplayQuery(3)
        ' For OraConn the stored query is decrypted and cut at the first " From", keeping only the
        ' part before it. If " From" is absent, Split returns the whole query.
        If gsDataBase = "OraConn" Then
            lsQuery = CommonCryptoEngine.DecryptSql(lsQuery, "ldgrpmaster")
            Dim lsBrowQuery() As String = Split(lsQuery, " From")
            lsQuery = String.Concat(lsBrowQuery(0))
        End If
        Dim FrmFind As New frmCommonSearch
        With FrmFind
            .pcSearchFormCap = "Sub-Group Code Master- Find"
            .pcColWidth = "0025,0025,0025,0150,0150,0150,0150"
            .Height = 348
            .SearchSQL = lsQuery
            ' Sorts by the second column of the search query.
            .OrderBy = "Order By 2"
            .SearchFiledsList = "Firmnumber,SUB_GROUPNO,SUB_GROUPNAME"
            .ShowDialog(Me)
        End With

        ' The returned text is comma-separated: part 0 is the sub-group number and part 1 the firm
        ' number. Fewer than two parts means nothing was picked, so the form stays where it is.
        Dim lsFindArray() As String = Split(FrmFind.pcSearchRetString, ",")

        If lsFindArray.Count > 1 Then

            Dim lsIndexFilter As String = "  FIRMNUMBER = '" & lsFindArray(1) & "' "
            FindIndex(lsIndexFilter, lsFindArray(0), True, False)
        End If
    End Sub


    Private Sub frmExcel() Implements IZensatroOperation.frmExcel
        'nothing supposed here 
    End Sub

    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        msBrowStringPost = ""
        Dim lsQuery As String = GetDisplayQuery(2)
        ' The browse dialog runs query 2 and allows multiple values; a Nothing return means
        ' nothing was picked.
        Dim FrmBrowse As New FrmCommonBrowse

        With FrmBrowse
            .pcBrowFormCap = "Browse " & Text
            .pcColWidth = "0150,0150,0150,0150,0150,0150,0150"
            .pcBrowQuery = lsQuery
            .pcBrowseInputString = "'Firmnumber','Sub-Group Code','Sub-Group Description'"
            .mbmultivalue = True
            .ShowDialog(Me)
            If .pcBrowRetString Is Nothing = True Then
                Exit Sub
            End If
        End With

        ' The browse result is split on spaces, not commas. Part 0 is the sub-group number and
        ' part 1 the firm number.
        Dim lsBrowArray() As String = Split(FrmBrowse.pcBrowRetString, " ")
        If lsBrowArray.Count > 0 Then
            Dim lsIndexFilter As String = "  FIRMNUMBER = '" & lsBrowArray(1) & "' "
            FindIndex(lsIndexFilter, lsBrowArray(0), True, False)
        End If
    End Sub

    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub


    Private Sub frmExit() Implements IZensatroOperation.frmExit
        'nothing supposed here 
    End Sub


    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Builds a new CCMRole on every call from three fixed texts and this form.
        Return New CCMRole("Sub-Group Master", "Sub-Group Master Modified", "Sub-Group Details Deleted", Me)
    End Function

#End Region
End Class

' Implements the dealer master form's toolbar operations and a few editor event handlers. Save and
' delete both call SaveData and then reset the grid through CommonAfterOperation. Add clears the
' grids, the branch lookup and the firm checklist, and unlocks the dealer code; edit locks the
' dealer code and the firm list. Browse and find open a common dialog, split its returned string
' on a fixed delimiter into a column name and a value, build a filter from them and pass both to
' FindIndex. Option Compare Text makes the file's plain string comparisons ignore letter case.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Authentication
Imports TORVEDOR.FirmDAL
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports LdSchil
Imports CCMService.Common
Imports System.ServiceModel
Imports TORVEDOR.GeneralDAL
Imports TORVEDOR
Partial Public Class frmLDDealermaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    Private Enum EntryMode As Integer
        NewEntry = 0
        ExistingEntry = 1
    End Enum

#Region "User Code (Firm Form)"

    ''' <summary>
    ''' Acts on the answer held in mnuBarAutomate.msgBoxResult. Yes validates and saves, No resets
    ''' without saving, and Cancel does nothing, so the form keeps its current state.
    ''' </summary>
    Private Sub frmBtnSave() Implements IZensatroOperation.frmSave

        If mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Yes Then

            ' If ProcessError returns False, the save stops before SaveData is called.
            If Not ProcessError() Then Return

            Dim lError As String

            lError = String.Empty

            If Not SaveData(lError) Then
                Return
            End If

            Dim lDLgRes As System.Windows.Forms.DialogResult

            ' The message shown is whatever lError holds after SaveData returns True.
            lDLgRes = ModuleDeclare.ShowMessage(lError, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.No Then

            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Cancel Then

        End If

    End Sub
    Private Sub frmBtnAdd() Implements IZensatroOperation.frmAdd

        ' Unlocks the form for entry and clears the data-bound grids and lookups, so no previous
        ' record's rows remain visible.
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)

        ctxtDealerCode.Enabled = True

        grconFirmDetails.DataSource = Nothing

        grconExchCash.DataSource = Nothing

        grconProduct.DataSource = Nothing

        leBranchCode.Properties.DataSource = Nothing
        leBranchCode.EditValue = Nothing

        ' The pin code is reset to 0 rather than left blank.
        ntxtPinCode.Text = 0

        chkCboEditFirmNo.Enabled = True
        ' The firm checklist is emptied and focused, making it the first field of a new entry.
        ClearCheckedListBox(chkCboEditFirmNo)
        Dim bret As Boolean
        bret = chkCboEditFirmNo.Focus()

        EnableLookUpCategory(True)

    End Sub
    Private Sub frmBtnDelete() Implements IZensatroOperation.frmDelete

        Dim lError As String
        lError = String.Empty

        ' The grid resets only on success, but the check below shows lError whenever it is
        ' non-empty, so a failure message is still reported.
        If SaveData(lError) Then

            CommonAfterOperation(grVwFirmDetails)

        End If

        If Not lError.Equals(String.Empty) Then

            Dim lDLgRes As System.Windows.Forms.DialogResult

            lDLgRes = ModuleDeclare.ShowMessage(lError, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

        End If

    End Sub
    Private Sub frmBtnEdit() Implements IZensatroOperation.frmEdit

        ' During an edit the dealer code and firm selection stay fixed, and focus moves to the
        ' dealer name.
        ctxtDealerCode.Enabled = False
        EnableLookUpCategory(True)

        chkCboEditFirmNo.Enabled = False
        Dim bret As Boolean
        bret = CtxtDealerName.Focus()

    End Sub
    Private Sub frmBtnBrowse() Implements IZensatroOperation.frmBrowse

        Dim lQuery As String

        lQuery = GetDisplayQuery()

        Dim lBrowSearchForm As New FrmCommonBrowse

        With lBrowSearchForm

            .pcBrowFormCap = "Browse - " & Me.Text

            .pcColWidth = "962000"

            .pcBrowQuery = lQuery

            .pcBrowseInputString = "Input Your Browse Query Here"

            .mbmultivalue = True

            Dim lDLgBrowRes = .ShowDialog(Me)

            ' A Nothing return string means no row was chosen, so nothing is located.
            If .pcBrowRetString Is Nothing Then Return

        End With

        Dim lsFirmArr() As String

        ' For example, a return of "Dealer Code|*?~?*|D001" splits into "Dealer Code" and "D001",
        ' which gives the filter "%%Column%% = 'D001'" with "Dealer Code" as FindIndex's second
        ' argument.
        lsFirmArr = Split(lBrowSearchForm.pcBrowRetString, "|*?~?*|", -1, CompareMethod.Text)

        ' Fewer than two parts means there is no column and value pair, so the method does
        ' nothing.
        If lsFirmArr.Count > 1 Then

            Dim lfilter As String

            lfilter = "%%Column%%" & " = " & "'" & lsFirmArr(1) & "'"

            FindIndex(lfilter, lsFirmArr(0), True, False)

        End If

    End Sub

    Private Sub frmBtnFind() Implements IZensatroOperation.frmFind

        Dim lQuery As String

        lQuery = GetDisplayQuery(LDcommTypeFunctionality.Find)

        ' In the "user" file mode the query is decrypted, and only the text before the first
        ' "#&##&#" is kept.
        If ModuleDeclare.lefileuser = "user" Then

            lQuery = CommonCryptoEngine.DecryptSql(lQuery, "<query-file-key>")

            Dim arrlst() As String = Split(lQuery, "#&##&#", -1, CompareMethod.Text)
            lQuery = arrlst(0)

        End If

        Dim lfrmComFind As New frmCommonSearch

        lfrmComFind.pcSearchFormCap = "Find - "

        With lfrmComFind

            .pcColWidth = "962000"

            .Height = 348

            .SearchSQL = lQuery

            .OrderBy = GetOrderBy()

            .SearchFiledsList = "Firm No|Dealer Code|Dealer Name"

            Dim lDlgRes As System.Windows.Forms.DialogResult

            lDlgRes = .ShowDialog(Me)

        End With

        Dim lsRetParms() As String

        ' The search dialog returns its result with the same delimiter and layout as browse.
        lsRetParms = Split(lfrmComFind.pcSearchRetString, "|*?~?*|", -1, CompareMethod.Text)

        If lsRetParms.Count > 1 Then

            Dim lfilter As String

            lfilter = "%%Column%%" & " = " & "'" & lsRetParms(1) & "'"

            FindIndex(lfilter, lsRetParms(0), True, False)

        End If

    End Sub

    ''' <summary>
    ''' Excel, refresh and exit have no handling on this form.
    ''' </summary>
    Private Sub frmBtnExcel() Implements IZensatroOperation.frmExcel
    End Sub
    Private Sub frmBtnRefresh() Implements IZensatroOperation.frmRefresh
    End Sub
    Private Sub frmBtnExit() Implements IZensatroOperation.frmExit
    End Sub
#End Region

#Region "User Code (Firm Form) - Role Functions"
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Builds the role from fixed identifiers together with this form instance.
        Return New CCMRole("CN_CASHCOUNTER", "CN_CASHC_BATCHNO", "Row 1", Me)
    End Function

#End Region

    ''' <summary>
    ''' Shared by the address, CC and BCC boxes. An invalid value shows a message and returns focus
    ''' to the box that raised the event.
    ''' </summary>
    Private Sub txtEmailId_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles ctxtemailaddress.Validating, ctxtemailbcc.Validating, ctxtemailcc.Validating

        Try
            ' This one fixed address, and an empty box, skip the format check.
            If sender.Text = "dealer@lanrivan.com" Or sender.Text = "" Then
                ' Under Option Compare Text, the fixed-address match ignores letter case.
                Return
            End If

            Dim lobjLDcomm As New LDcommonFunctions
            If lobjLDcomm.LD_EmailCheck(sender.Text, False) = False Then
                Dim lDLgRes As System.Windows.Forms.DialogResult

                lDLgRes = XtraMessageBox.Show("Invalid Email Id", "Email Validation - " & Me.Text, MessageBoxButtons.OK)
                sender.focus()
                lobjLDcomm = Nothing
                Exit Sub
            End If

        Catch ex As Exception

            frmBtnError(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' Applies the "Amount" rule to each key against the current text. A rejected key is replaced
    ''' with ChrW(0), so it never reaches the box.
    ''' </summary>
    Private Sub ntxtMonthlyTurnover_KeyPress(ByVal sender As Object, ByVal sd As System.Windows.Forms.KeyPressEventArgs)
        Try

            Dim lsFVal As String = "Amount"

            Dim lValidation As New clsValidate.CustomValidationRule

            Dim lRetval As Boolean
            lRetval = lValidation.Validate(sender, sd.KeyChar, sender.Text.ToString, lsFVal, False)
            If lRetval = False Then
                sd.KeyChar = ChrW(0)
            End If
        Catch ex As Exception

            frmBtnError(ex, Me)

        End Try

    End Sub

    ''' <summary>
    ''' Pressing Space opens the mapping dropdown without using the mouse.
    ''' </summary>
    Private Sub Cmapping_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Cbomapping.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Space Then
            Cbomapping.ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' Pressing Space opens the category dropdown, the same as the mapping box.
    ''' </summary>
    Private Sub Cgroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Cbocategory.KeyDown

        If e.KeyCode = Windows.Forms.Keys.Space Then
            Cbocategory.ShowPopup()
        End If

    End Sub

End Class

' Event handlers for an account setup form. They mask typed text, check the account code against
' each selected firm number through database lookups, and copy bank codes and firm names into the
' bank details grid. Pressing Enter on the grid's last row starts a new row marked as an addition.
' The mode string vFormaction, shared by all handlers, decides which checks run, and Option
' Compare Text makes its comparisons, such as "Add" against "add", ignore case.
Option Compare Text

Imports DevExpress.Utils.Frames
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Imports DevExpress.XtraEditors.Controls
Imports System.Drawing.Color
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.LookAndFeel

Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"

    ''' <summary>
    ''' Form mode: the text handlers compare it to "Add" and "Edit", and both grid handlers exit at
    ''' once while it is empty.
    ''' </summary>
    Private vFormaction As String
    ''' <summary>
    ''' Filled from the account type lookup's ds_detail column and left unchanged when no row
    ''' matches the typed text.
    ''' </summary>
    Private accountType As String
    ''' <summary>
    ''' Builds the query text, chosen by a numeric selector, that clsValidate.GetRecord then runs
    ''' against ConDataBase.
    ''' </summary>
    Dim ClsLdmasterdetails As TORVEDOR.clsLdmasterdetails

#End Region

#Region "Functions"

    Private Sub ctxtldbankmicr_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldbankmicr.Validating
        Try
            ' sender is typed Object, so Text is resolved at run time; blank input leaves the grid
            ' cell as it was.
            If sender.Text.Trim <> "" Then
                ' Row handle 0 is the first grid row, which holds the codes typed in the header
                ' boxes.
                grVwldbankdetails.SetRowCellValue(0, "lbd_micrcde", sender.Text.Trim)
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub ctxtldbrcode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldbrcode.Validating
        Try
            If sender.Text.Trim <> "" Then
                ' Same pattern as the MICR box: the trimmed code goes into the first row's
                ' lbd_rtgscde cell.
                grVwldbankdetails.SetRowCellValue(0, "lbd_rtgscde", sender.Text.Trim)
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub leState_HandleCreated(sender As Object, e As EventArgs) Handles leState.HandleCreated
        Dim StrLookup As String = ""
        Dim resultArray As String = ""
        Try
            With leState
                ' Loading only while DataSource is Nothing keeps a recreated handle from querying
                ' again and adding a second Code column.
                If .Properties.DataSource Is Nothing Then
                    ' The lookup comes back as serialized text, which DeserializeDataTable turns
                    ' into a table bound through its DefaultView.
                    StrLookup = ClsMasterLookup.getStateLookup(userId, 9, "", ConDataBase)
                    .Properties.Columns.Add(New LookUpColumnInfo("ds_code", 40, "Code"))
                    .Properties.DataSource = DeserializeDataTable(StrLookup, Nothing).DefaultView
                    .Properties.DisplayMember = "ds_code"
                    ' Display and value both use ds_code, so the editor stores the state code
                    ' itself.
                    .Properties.ValueMember = "ds_code"

                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub Accountlookupedit_Validating(sender As Object, e As CancelEventArgs) Handles leAccountType.Validating
        If leAccountType.Text.ToString.Trim <> "" Then
            ' GetColumnValue gives Nothing when the text matches no lookup row, so accountType
            ' then keeps its earlier value.
            If leAccountType.GetColumnValue("ds_detail") IsNot Nothing Then
                accountType = leAccountType.GetColumnValue("ds_detail").ToString().Trim()
            End If
        End If
        ' Focus moves on whether or not a type was chosen, because e.Cancel is never set here.
        ctxtAcPrefix.Focus()
    End Sub

    Private Sub ctxtAll_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles ctxtcChequeName.EditValueChanging, ctxtAcName.EditValueChanging, ctxtAcCode.EditValueChanging, ctxtAcPrefix.EditValueChanging, ctxtAddress3.EditValueChanging, ctxtAddress2.EditValueChanging, ctxtAddress1.EditValueChanging, ctxtPinCode.EditValueChanging, ctxtCity.EditValueChanging, ctxtFax.EditValueChanging, ctxtMobileNo.EditValueChanging, ctxtTelNo1.EditValueChanging, ctxtISDSTD.EditValueChanging, ctxtPager.EditValueChanging, ctxtOracleCode.EditValueChanging, ctxtReferredby.EditValueChanging, ctxtEmailID.EditValueChanging, ctxtPAN.EditValueChanging, ctxtldbrcode.EditValueChanging, ctxtldbankmicr.EditValueChanging, ctxtldbankacno.EditValueChanging, ctxtFirmnumber.EditValueChanging, ctxtTelNo3.EditValueChanging, ctxtTelNo2.EditValueChanging
        ' Outside Add and Edit, such as an empty mode, changes pass through with no check.
        If vFormaction = "Add" Or vFormaction = "Edit" Then
            Dim maskvalidate As New clsValidate.CustomValidationRule
            ' The control's Tag names the rule that clsValidate applies to that box.
            If maskvalidate.Validate(sender, e.NewValue, sender.Tag.ToString, "", False) = False Then
                ' Setting NewValue back to OldValue rejects the whole change, so pasted text that
                ' fails is dropped entirely.
                e.NewValue = e.OldValue
            End If
        End If
    End Sub
    Private Sub ctxtAll_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtcChequeName.KeyPress, ctxtAcName.KeyPress, ctxtAcCode.KeyPress, ctxtAcPrefix.KeyPress, ctxtAddress3.KeyPress, ctxtAddress2.KeyPress, ctxtAddress1.KeyPress, ctxtPinCode.KeyPress, ctxtCity.KeyPress, ctxtFax.KeyPress, ctxtMobileNo.KeyPress, ctxtTelNo1.KeyPress, ctxtISDSTD.KeyPress, ctxtPager.KeyPress, ctxtOracleCode.KeyPress, ctxtReferredby.KeyPress, ctxtEmailID.KeyPress, ctxtPAN.KeyPress, ctxtldbrcode.KeyPress, ctxtldbankmicr.KeyPress, ctxtldbankacno.KeyPress, ctxtFirmnumber.KeyPress, ctxtTelNo3.KeyPress, ctxtTelNo2.KeyPress
        Try
            Dim maskvalidate As New clsValidate.CustomValidationRule
            ' Unlike the value-changing check, this runs in every form mode.
            If maskvalidate.Validate(sender, e.KeyChar, sender.Tag.ToString, "", False) = False Then
                ' Chr(0) swallows the keystroke, so the character never reaches the box.
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
            Exit Sub
        End Try
    End Sub
    Private Sub gridimporterror_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwldbankdetails.CellValueChanged

        Try
            If vFormaction = "" Then
                Exit Sub
            End If
            ' The first row is skipped because it is filled from the MICR and RTGS boxes.
            If e.RowHandle <> 0 Then
                If e.Column.FieldName = "lbd_actie" Then
                    ' Ticking the active cell sets the remark to "Yes"; clearing it leaves the
                    ' remark as it was.
                    If e.Value = 1 Then
                        grVwldbankdetails.SetRowCellValue(e.RowHandle, "lbd_remark", "Yes")
                    End If
                ElseIf e.Column.FieldName = "lbd_firmno" Then
                    Dim query As String = ""
                    Dim var As New clsValidate()
                    Dim res As String = ""
                    ' The firm number is read from the focused row, which is the row being edited
                    ' when the change comes from typing.
                    If grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "lbd_firmno").ToString().Trim() <> "" Then

                        ' Selector 11 looks up a name for the firm number; a non-blank result is
                        ' written into lbd_misfname.
                        query = ClsLdmasterdetails.getLdsetupAccount(userId, 11, False, "", grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "lbd_firmno").ToString().Trim(), ConDataBase)
                        res = var.GetRecord(query, ConDataBase)
                        If res.Trim() <> "" Then
                            grVwldbankdetails.SetRowCellValue(grVwldbankdetails.FocusedRowHandle, "lbd_misfname", res)
                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try

    End Sub
    Private Sub grVwldbankdetails_KeyDown(sender As Object, e As KeyEventArgs) Handles grVwldbankdetails.KeyDown
        Try
            If vFormaction = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.Enter Then
                Dim rowIndex As Integer = grVwldbankdetails.FocusedRowHandle
                ' Only Enter on the last row starts a new entry; Enter elsewhere does nothing
                ' here.
                If grVwldbankdetails.RowCount - 1 = grVwldbankdetails.FocusedRowHandle Then
                    Dim twIndex As Integer = grVwldbankdetails.FocusedRowHandle
                    ' A last row with a blank firm number is left alone, so repeated Enter presses
                    ' cannot stack empty rows.
                    If grVwldbankdetails.GetRowCellValue(twIndex, "lbd_firmno").ToString().Trim() <> "" Then
                        grVwldbankdetails.GridControl.Focus()
                        ' Committing the row may change RowCount, so the last handle is read again
                        ' before the row is marked.
                        grVwldbankdetails.UpdateCurrentRow()
                        grVwldbankdetails.FocusedRowHandle = grVwldbankdetails.RowCount - 1
                        twIndex = grVwldbankdetails.RowCount - 1
                        ' Status "1" and remark "Add" flag the row as a new entry, and focus then
                        ' returns to the firm number column.
                        grVwldbankdetails.SetRowCellValue(twIndex, "status", "1")
                        grVwldbankdetails.SetRowCellValue(grVwldbankdetails.FocusedRowHandle, "lbd_remark", "Add")
                        grVwldbankdetails.FocusedColumn = grVwldbankdetails.Columns("lbd_firmno")

                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub ctxtAcCode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtAcCode.Validating
        Try
            If vFormaction = "Add" Or vFormaction = "Edit" Then
                ' A blank code shows a warning and refocuses the box, but the validation is not
                ' cancelled.
                If ctxtAcCode.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Account Code Is Invalid", "" & Me.Text, MessageBoxButtons.OK)
                    ctxtAcCode.Focus()
                    Exit Sub
                End If
                Dim Accountcheck As Integer = 1
                ' The trailing comma ends the last item: for "01,02" the loop yields "01" and then
                ' "02", then the string is empty and the loop stops.
                Dim firmNumber As String = ccboFirmnumber.Text + ","
                Dim firmArray As String = ""
                Dim firmQuery As String = ""
                Dim errorFirms As String = ""

                While firmNumber <> ""
                    ' InStr is 1-based, so Accountcheck - 1 is the item's length and
                    ' Substring(Accountcheck) skips past the comma.
                    Accountcheck = InStr(1, firmNumber, ",", CompareMethod.Text)
                    If Accountcheck = 0 Then Exit Sub
                    firmArray = firmNumber.Substring(0, Accountcheck - 1)
                    ' Selector 15 checks the code for one firm; any non-blank result means the
                    ' code already exists there.
                    firmQuery = ClsLdmasterdetails.getLdsetupAccount(userId, 15, False, firmArray, ctxtAcCode.Text.Trim(), ConDataBase)
                    firmNumber = firmNumber.Substring(Accountcheck)
                    Dim ValidFirm As New clsValidate()
                    Dim res As String = ValidFirm.GetRecord(firmQuery, ConDataBase)

                    If res <> "" Then
                        ' Firms that fail are collected with a trailing comma, for example "02,".
                        errorFirms = errorFirms & firmArray & ","
                    End If
                End While
                If errorFirms <> "" Then
                    XtraMessageBox.Show("Account Code is already created for following Firm Number/s : " & errorFirms, "" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtAcCode.Focus()
                    ' Cancelling keeps focus in the code box until the user gives a code that no
                    ' selected firm has.
                    e.Cancel = True
                    Exit Sub
                End If

                ' The loop state is reset and the same per-firm check runs a second time on a
                ' freshly built list.
                Accountcheck = 1
                firmNumber = ccboFirmnumber.Text + ","
                firmArray = ""
                firmQuery = ""
                errorFirms = ""

                While firmNumber <> ""
                    Accountcheck = InStr(1, firmNumber, ",", CompareMethod.Text)
                    If Accountcheck = 0 Then Exit Sub
                    firmArray = firmNumber.Substring(0, Accountcheck - 1)
                    firmQuery = ClsLdmasterdetails.getLdsetupAccount(userId, 15, False, firmArray, ctxtAcCode.Text.Trim(), ConDataBase)
                    firmNumber = firmNumber.Substring(Accountcheck)
                    Dim ValidFirm As New clsValidate()
                    Dim res As String = ValidFirm.GetRecord(firmQuery, ConDataBase)

                    If res <> "" Then
                        errorFirms = errorFirms & firmArray & ","
                    End If
                End While
                If errorFirms <> "" Then
                    XtraMessageBox.Show("Account Code is already created for following Firm Number/s : " & errorFirms, "" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtAcCode.Focus()
                    e.Cancel = True
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub ccboFirmnumber_Validating(sender As Object, e As CancelEventArgs) Handles ccboFirmnumber.Validating
        Try
            ' A firm number is required only in Add mode; in that mode focus then goes straight to
            ' the account code.
            If vFormaction = "Add" Then
                If ccboFirmnumber.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Firm Number is Blank", "" & Me.Text, MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub
                End If
                ctxtAcCode.Focus()
            End If
            ' Placed after the If, so the firm text is stored in every mode, even when it is
            ' blank.
            strFirmnumbers = ccboFirmnumber.Text
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
            Exit Sub
        End Try
    End Sub
    Private Sub ctxtOracleCode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtOracleCode.Validating
        ' Leaving this box moves to the first tab and focuses the bank name, so data entry carries
        ' on into the bank details.
        TabMain.SelectedTabPage = TabMain.TabPages(0)
        tbpagBankDetails.Focus()
        leldBankName.Focus()
    End Sub
    Private Sub TabMain_SelectedPageChanging(sender As Object, e As DevExpress.XtraTab.TabPageChangingEventArgs) Handles TabMain.SelectedPageChanging
        If vFormaction = "Add" Then
            ' In Add mode the tabs stay locked until both a firm number and an account code are
            ' filled in.
            If ccboFirmnumber.Text.ToString.Trim = "" Or ctxtAcCode.Text.ToString.Trim = "" Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

#End Region
End Class

' Event handlers for the parameter settings form: an edit mode behind a permission check, keyboard
' shortcuts, and checkboxes that enable, disable or clear the fields that depend on them.
' gEditFlag holds c_YesFlag from cmdEdit_Click until a confirmed save or an Escape press, and the
' validating handlers do nothing while it is empty. Edit unlocks every control through objcommon,
' loads the firm and branch grids the first time and makes them editable. A confirmed save locks
' the controls again before All_Parameter_Save runs. Lookup lists are filled when their controls
' get a window handle or when the default firm is validated.
Option Compare Text

Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmParameter
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Switches all controls on the form between editable and locked; it must be set before edit or
    ''' save run.
    ''' </summary>
    Dim objcommon As LDcommonFunctions
    Public Event CloseForm As CloseFormEventHandler
    ''' <summary>
    ''' Set to c_YesFlag while editing and cleared by save and Escape; the Validating handlers
    ''' return early while it is empty.
    ''' </summary>
    Dim gEditFlag As String
    ''' <summary>
    ''' Reads stored parameters, here the query text behind the PDF password lookup.
    ''' </summary>
    Dim objLDClientutility As TORVEDOR.clsUtility

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' A failed permission check returns before the edit flag or any control changes.
        If checkSecurity(FG_MENUID, FG_Permission) = False Then Exit Sub
        Try
            gEditFlag = c_YesFlag
            objcommon.LD_EnableChange(Me, True)

            ' This must follow LD_EnableChange, which has just enabled every control: the PAN
            ' verification fields are switched off again while their checkbox is clear.
            If chkNSDLPanVerify.Checked = False Then
                txtCerSerialNo.Enabled = False
                txtPanVerfiyUrl.Enabled = False
                txtUserId.Enabled = False
                txtPassword.Enabled = False
                txtPanAPIVersion.Enabled = False
            End If

            chkGetLdClientCode.Focus()

            ' Each grid is queried only while it has no rows, so entering edit mode again does not
            ' reload it.
            If grVwldfirm.RowCount = 0 Then LDfillGrid("Select Rowid,ldcode,ldname from ldfirm")
            If grVwLDBranches.RowCount = 0 Then LDfillGrid("Select rowid,branchcode,name from   cl_branch")

            grVwLDBranches.OptionsBehavior.Editable = True
            grVwldfirm.OptionsBehavior.Editable = True
            SecurityDisclaimer.SecurityTextEdit.Enabled = True
            fillLdfirmDataCombo()

            grVwldfirm.ShowFindPanel()
            grVwLDBranches.ShowFindPanel()

            ' Only Save stays available until the save is confirmed. An exception in the steps
            ' above skips this line and the audit entry.
            cmdEdit.Enabled = False
            cmdSave.Enabled = True
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Edit, frmMain.mnucompparameter)
        Catch ex As Exception
            checkException(ex, Me)
        End Try
    End Sub

    Private Sub ntxtFromYear_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtFromYear.Validating
        ' Outside edit mode nothing is recalculated.
        If gEditFlag = "" Then Exit Sub

        If ntxtFromYear.Text <> "" Then
            ' Val reads the leading number, so "2023" gives "2024", and text with no leading
            ' digits counts as 0 and gives "1".
            ntxtToYear.Text = Val(ntxtFromYear.Text) + 1
        End If
    End Sub

    Private Sub frmParameter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' PerformClick runs the buttons' own handlers, so Ctrl+E still passes the permission check
        ' in cmdEdit_Click.
        If e.Control = True And e.KeyCode = Keys.E Then
            cmdEdit.PerformClick()
        ElseIf e.Control = True And e.KeyCode = Keys.S Then
            cmdSave.PerformClick()
        ElseIf e.Control = True And e.KeyCode = Keys.X Then
            cmdExit.PerformClick()
        End If
    End Sub

    Private Sub nchkAssignDummySetting_CheckStateChanged(sender As Object, e As EventArgs) Handles nchkAssignDummySetting.CheckStateChanged
        ' Checking this box sets the other one to Indeterminate, not Unchecked. The other handler
        ' reacts only to Checked, so the two handlers do not trigger each other in a loop.
        If nchkAssignDummySetting.CheckState = Windows.Forms.CheckState.Checked Then
            nchkAllowAll.CheckState = Windows.Forms.CheckState.Indeterminate
        End If
    End Sub

    Private Sub nchkAllowAll_CheckStateChanged(sender As Object, e As EventArgs) Handles nchkAllowAll.CheckStateChanged
        If nchkAllowAll.CheckState = Windows.Forms.CheckState.Checked Then
            nchkAssignDummySetting.CheckState = Windows.Forms.CheckState.Indeterminate
        End If
    End Sub

    Private Sub nckAutoGenerateCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nckAutoGenerateCode.Click
        Try
            ' The prefix, the three character combos and the code box follow the checkbox
            ' together.
            If nckAutoGenerateCode.Checked = True Then
                ctxtClientCodePrefix.Enabled = True
                cmbFirstCharacter.Enabled = True
                cmbSecondCharacter.Enabled = True
                cmbThirdCharacter.Enabled = True
                ctxtClientCode.Enabled = True
            Else
                ctxtClientCodePrefix.Enabled = False
                cmbFirstCharacter.Enabled = False
                cmbSecondCharacter.Enabled = False
                cmbThirdCharacter.Enabled = False
                ctxtClientCode.Enabled = False
            End If
        Catch ex As Exception
            checkException(ex, Me)
        End Try
    End Sub

    Private Sub frmParameter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is Escape. It leaves edit mode and asks the owner to close the form, without
        ' locking the controls again.
        If e.KeyChar = Chr(27) Then
            gEditFlag = ""
            RaiseEvent CloseForm()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the form's SaveForm event rather than a button click. Answering No leaves the form
    ''' in edit mode with its values unchanged.
    ''' </summary>
    Private Sub cmdSave_Click() Handles Me.SaveForm
        If DevExpress.XtraEditors.XtraMessageBox.Show(c_saveAlert, c_MSG_CAPTION & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            gEditFlag = ""
            ' Controls are locked and the buttons reset before All_Parameter_Save runs.
            objcommon.LD_EnableChange(Me, False)
            cmdEdit.Enabled = True : cmdSave.Enabled = False
            All_Parameter_Save()
        End If
    End Sub

    Private Sub cIgnoredpupdationforMF_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cChkignoredpupdationforMF.CheckStateChanged
        Try
            ' This applies only when multi-firm is unchecked. The handler shows a message and does
            ' not change either check state.
            If cChkignoredpupdationforMF.CheckState = CheckState.Checked Then
                If nChkMultiFirm.CheckState = Windows.Forms.CheckState.Unchecked Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(c_Must_be_Check, c_MSG_CAPTION & Text)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            checkException(ex, Me)
        End Try
    End Sub

    Private Sub ctxtDefaultFirm_Validated(sender As Object, e As EventArgs) Handles ctxtDefaultFirm.Validated
        ' The overheads lookup is refilled whenever the default firm loses focus after validating.
        FilloverHeadsForAllFirm()
    End Sub

    Private Sub lejvimportac_HandleCreated(sender As Object, e As EventArgs) Handles lejvimportac.HandleCreated
        FilloverHeadsForAllFirm()
    End Sub

    Private Sub frmParameter_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' In normal or maximized state, the main form's logo and motto controls are moved to the
        ' back of the z-order. A minimized form leaves them as they are.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Or Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            frmMain.PicApexLogo.SendToBack()
            frmMain.PnlCntrApexlogo.SendToBack()
            frmMain.lblapexMoto.SendToBack()
            frmMain.PnlApexMoto.SendToBack()
        ElseIf Me.WindowState = FormWindowState.Minimized Then
        End If
    End Sub

    Private Sub ctxtcdslposcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtcdslposcode.KeyPress
        Try
            ' A new rule object is built for each keystroke.
            Dim objvalid As New clsValidate.CustomValidationRule

            With objvalid
                ' Returning a Chr(0) key char discards a keystroke that fails the numeric rule. The rule
                ' refuses the characters of the box's AccessibleName; a box without one takes every key.
                If .Validate(sender, e.KeyChar, CStr(sender.AccessibleName), vbPictureBoxNumeric, False) = False Then
                    e.KeyChar = Convert.ToChar(0)
                End If
            End With
        Catch ex As Exception
            checkException(ex, Me)
        End Try
    End Sub

    Private Sub lePDFPassword_HandleCreated(sender As Object, e As EventArgs) Handles lePDFPassword.HandleCreated
        Dim FieldName As String = ""
        Dim parValue As String = ""

        Try

            ' HandleCreated can fire again if the handle is recreated. Checking DataSource stops
            ' the columns from being added twice and the query from running again.
            If lePDFPassword.Properties.DataSource Is Nothing Then

                ' The stored parameter value is used as the query text given to
                ' getDataOrView_DataBase.
                parValue = objLDClientutility.getParameter(c_KeyAudit_Parameter_PDFEncrypt, 9, "", "", c_String)

                With lePDFPassword.Properties

                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PRM_NAME", 40, "Description"))
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PRM_VALUE", 40, "Value"))

                    .DataSource = getDataOrView_DataBase(parValue, c_Ole_DB, c_DataView, gConnectionString(0), FieldName, c_String).DefaultView

                    .DisplayMember = "PRM_NAME"
                    .ValueMember = "PRM_VALUE"

                    ' Only the description is shown, but the editor's value is PRM_VALUE.
                    .Columns(1).Visible = False
                    .ShowPopupShadow = False

                    Dim PnlWidth As Integer = .BestFit()

                    ' AutoComplete finds a matching description as the user types.
                    .SearchMode = SearchMode.AutoComplete

                End With
            End If

        Catch ex As Exception : checkException(ex, Me)
        End Try

    End Sub

    Private Sub ntxtLDExcldDigits_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtLDExcldDigits.Validating
        ' Outside edit mode the digit count is not checked.
        If gEditFlag = "" Then Exit Sub

        If ntxtLDExcldDigits.Text <> "" Then
            ' Val of the trimmed text is compared with 5: "7" shows the warning and puts focus
            ' back, while "5" or "3" pass.
            If Val(ntxtLDExcldDigits.Text.ToString.Trim) > 5 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Multiples of 5", c_MSG_CAPTION & Text)
                ntxtLDExcldDigits.Focus()
                Exit Sub
            Else
            End If
        Else

        End If

    End Sub

    Private Sub grVwldfirm_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grVwldfirm.ShowingEditor
        Try
            ' A negative handle means no data row has focus, so the editor opens unchecked.
            If grVwldfirm.FocusedRowHandle < 0 Then Exit Sub

            ' The code and name columns stay editable on every row, including the default firm's
            ' row.
            If grVwldfirm.FocusedColumn.FieldName = "LDCODE" Or grVwldfirm.FocusedColumn.FieldName = "LDNAME" Then Exit Sub

            ' The third column's value is compared with the default firm text. Option Compare Text
            ' makes this case-insensitive, so "abc" matches "ABC" and the row's other cells refuse
            ' an editor.
            If grVwldfirm.GetRowCellValue(grVwldfirm.FocusedRowHandle, grVwldfirm.Columns(2).FieldName) = ctxtDefaultFirm.Text.Trim Then
                e.Cancel = True
            End If

        Catch ex As Exception
            checkException(ex, Me)
        End Try
    End Sub

    Private Sub chkKraDocExport_Click(sender As Object, e As EventArgs) Handles chkKraDocExport.Click

        ' When export is checked, the document and page fields are disabled and cleared.
        ' Unchecking re-enables them empty.
        If chkKraDocExport.Checked = True Then
            ctxtMainDocument.Enabled = False
            ctxtFirstHolDocID.Enabled = False
            ctxtFirstHolPageNo.Enabled = False
            ctxtSecondHolDocID.Enabled = False
            ctxtSecondHolPageNo.Enabled = False
            ctxtThirdHolDocID.Enabled = False
            ctxtThirdHolPageNo.Enabled = False
            ctxtNonIndividualDocID.Enabled = False
            ctxtNonIndividualPageNo.Enabled = False
            ctxtMainDocument.Text = ""
            ctxtFirstHolDocID.Text = ""
            ctxtFirstHolPageNo.Text = ""
            ctxtSecondHolDocID.Text = ""
            ctxtSecondHolPageNo.Text = ""
            ctxtThirdHolDocID.Text = ""
            ctxtThirdHolPageNo.Text = ""
            ctxtNonIndividualDocID.Text = ""
            ctxtNonIndividualPageNo.Text = ""
        Else
            ctxtMainDocument.Enabled = True
            ctxtFirstHolDocID.Enabled = True
            ctxtFirstHolPageNo.Enabled = True
            ctxtSecondHolDocID.Enabled = True
            ctxtSecondHolPageNo.Enabled = True
            ctxtThirdHolDocID.Enabled = True
            ctxtThirdHolPageNo.Enabled = True
            ctxtNonIndividualDocID.Enabled = True
            ctxtNonIndividualPageNo.Enabled = True
        End If
    End Sub

    Private Sub chkDocFTPServerFlag_Click(sender As Object, e As EventArgs) Handles chkDocFTPServerFlag.Click
        ' A set flag blanks and locks the host, user, password and port fields. Clearing the flag
        ' only unlocks them.
        If chkDocFTPServerFlag.Checked = True Then
            ctxtDocHostName.Enabled = False
            ctxtDocFTPUserID.Enabled = False
            ctxtDocFTPUserPassword.Enabled = False
            ntxtDocPortNumber.Enabled = False
            ctxtDocHostName.Text = ""
            ctxtDocFTPUserID.Text = ""
            ctxtDocFTPUserPassword.Text = ""
            ntxtDocPortNumber.Text = ""
        Else
            ctxtDocHostName.Enabled = True
            ctxtDocFTPUserID.Enabled = True
            ctxtDocFTPUserPassword.Enabled = True
            ntxtDocPortNumber.Enabled = True
        End If
    End Sub

    Private Sub chkCentralKYCReg_Click(sender As Object, e As EventArgs) Handles chkCentralKYCReg.Click
        ' The sign-export checkbox is disabled along with the text fields, but its check state is
        ' left as it was.
        If chkCentralKYCReg.Checked = True Then
            ctxtFICode.Enabled = False
            ctxtRegionCode.Enabled = False
            ctxtBranchCode.Enabled = False
            ctxtIPVOrgCode.Enabled = False
            ctxtckycuploademp.Enabled = False
            chkExpUploadedCKYCsign.Enabled = False
            ctxtFICode.Text = ""
            ctxtRegionCode.Text = ""
            ctxtBranchCode.Text = ""
            ctxtIPVOrgCode.Text = ""
            ctxtckycuploademp.Text = ""
        Else
            ctxtFICode.Enabled = True
            ctxtRegionCode.Enabled = True
            ctxtBranchCode.Enabled = True
            ctxtIPVOrgCode.Enabled = True
            ctxtckycuploademp.Enabled = True
            chkExpUploadedCKYCsign.Enabled = True
        End If
    End Sub

End Class

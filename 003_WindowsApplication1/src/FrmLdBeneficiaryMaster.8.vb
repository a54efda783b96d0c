' Validates and drives the input controls of the beneficiary master form. The ID and code boxes
' check their text against the server through the shared P_objclsLdmasterdetails object, turn the
' reply into a DataTable and keep focus on the box with e.Cancel when it fails.
' P_strLD_VariantsType holds the form's mode and turns these checks off in view mode. The other
' handlers filter keystrokes, open lookup popups with the space key and reload lookup lists when
' an editor button is clicked.
Option Compare Text

Imports CCMService.Entity
Imports CCMService
Imports CCMService.Authentication
Imports DevExpress.Utils
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports System.ComponentModel

Partial Public Class FrmLdBeneficiaryMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Shared lookup object for both validating handlers. Mode 6 looks up a beneficiary ID within a
    ''' firm filter, and mode 7 looks up a beneficiary code.
    ''' </summary>
    Dim P_objclsLdmasterdetails As clsLdmasterdetails
    ''' <summary>
    ''' Mode name compared with ENUM_ViewType names. Option Compare Text makes that comparison
    ''' ignore case.
    ''' </summary>
    Dim P_strLD_VariantsType As String
    Dim P_obj_Tooltip As CCMToolTipCtrl
    ''' <summary>
    ''' Comma-separated firm names used to build the ID lookup filter when the form is not in add
    ''' mode.
    ''' </summary>
    Dim cFirmnames As String

    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return FrmMainMDI.mnuldBenefiaryMaster
        End Get
    End Property

    ''' <summary>
    ''' Requires a beneficiary ID that the server finds for the chosen firms. An empty box or an
    ''' empty result cancels validation so focus stays on the box.
    ''' </summary>
    Private Sub cTxtBeneficiaryId_Validating(sender As Object, e As CancelEventArgs) Handles cTxtBeneficiaryId.Validating
        Try
            If P_strLD_VariantsType <> ENUM_ViewType.ENM_VTS_VIEW.ToString() Then
                Dim cFirmName As String
                Dim cSegment As String
                Dim stroptype As String = ""
                Dim strMsg As String = ""
                Dim dtDetails As New DataTable
                If cTxtBeneficiaryId.Text = "" Then
                    P_obj_Tooltip.ShowToolTip(cTxtBeneficiaryId, LangResource.lbl_PleaseEnterBenId, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                    Exit Sub
                Else
                    If CmbFirmName.EditValue <> "" Then

                        If P_strLD_VariantsType = ENUM_ViewType.ENM_VTS_ADD.ToString() Then
                            ' Quotes are doubled before commas become quote-comma-quote, so the
                            ' quotes that are added are not doubled. For example, "A,B's" becomes
                            ' Firm_Name in ('A','B''s').
                            cFirmName = "Firm_Name in (" & "'" & Replace(Replace(CStr(CmbFirmName.EditValue), "'", "''"), ",", "','") & "')"
                            stroptype = P_objclsLdmasterdetails.getLDBeneficiary(APP_DBId, 6, cTxtBeneficiaryId.Text, "", cFirmName, APP_UserID)
                        Else

                            ' Same filter as in add mode, built from the stored firm list instead
                            ' of the combo's current value.
                            cSegment = "Firm_Name in (" & "'" & Replace(Replace(cFirmnames, "'", "''"), ",", "','") & "')"
                            stroptype = P_objclsLdmasterdetails.getLDBeneficiary(APP_DBId, 6, cTxtBeneficiaryId.Text, "", cSegment, APP_UserID)
                        End If
                    End If

                    ' When no firm is selected, stroptype is still the empty string it started as
                    ' and is converted unchanged.
                    dtDetails = clsUtilities.convertCSVToDataTable(stroptype, APP_ColumnDelimiter, APP_RowDelimiter, APP_ColumnCount(0),
                             strMsg, APP_UserID)
                    If dtDetails.Rows.Count = 0 Or dtDetails Is Nothing Then
                        ' The message is shown and e.Cancel is set, so focus stays here until a
                        ' known ID is entered.
                        Dim dlgresult As DialogResult = XtraMessageBox.Show(LangResource.msg_BenIDNotAvailable, LangResource.cntTitle_Error)
                        e.Cancel = True
                        Exit Sub
                    End If


                End If
            End If
        Catch ex As Exception
            HandleExceptions(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checks for duplicate codes. Finding any row for the code means it is taken, so a tooltip is
    ''' shown and validation is cancelled. An empty result lets the code through.
    ''' </summary>
    Private Sub cTxtBenCode_Validating(sender As Object, e As CancelEventArgs) Handles cTxtBenCode.Validating
        Try
            If P_strLD_VariantsType <> ENUM_ViewType.ENM_VTS_VIEW.ToString() Then
                Dim strMSG As String = ""
                Dim strOPtype As String = ""
                Dim dt_checkDup As New DataTable
                If cTxtBenCode.Text = "" Then
                    P_obj_Tooltip.ShowToolTip(cTxtBenCode, LangResource.lbl_PleaseEnterBenCode, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                    Exit Sub
                Else
                    ' Only the code is sent. The ID and firm filter are left empty for mode 7.
                    strOPtype = P_objclsLdmasterdetails.getLDBeneficiary(APP_DBId, 7, "", cTxtBenCode.Text, "", APP_UserID)

                    dt_checkDup = clsUtilities.convertCSVToDataTable(strOPtype, APP_ColumnDelimiter, APP_RowDelimiter, APP_ColumnCount(0), strMSG, APP_UserID)
                    If dt_checkDup Is Nothing Or dt_checkDup.Rows.Count = 0 Then
                        Exit Sub
                    Else

                        P_obj_Tooltip.ShowToolTip(cTxtBenCode, LangResource.lbl_DuplicateBeneficiaryCode, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                        e.Cancel = True
                    End If
                End If
            End If
        Catch ex As Exception
            HandleExceptions(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' One key filter serves three text boxes. The sender's control name and the rule name go to
    ''' the validator, and any key it rejects is dropped.
    ''' </summary>
    Private Sub txtBenCode_BenId_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtBenCode.KeyPress, cTxtBeneficiaryId.KeyPress, cTxtAccDescription.KeyPress
        Try
            Dim objValid As New clsValidate.CustomValidationRule
            Dim isValidated As Boolean = objValid.Validate(Me, e.KeyChar, sender.Name.ToString, "IsValidNumberOrCharacte", False)
            If isValidated = False Then
                e.KeyChar = ""
            End If
        Catch ex As Exception
            HandleExceptions(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the firm list each time the editor button is pressed, so the choices shown are
    ''' current.
    ''' </summary>
    Private Sub CmbFirmName_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles CmbFirmName.ButtonClick
        UpadteFirmsList()

    End Sub
    ''' <summary>
    ''' The space key opens the drop-down, so a firm can be picked without the mouse. The next three
    ''' KeyDown handlers do the same for their editors.
    ''' </summary>
    Private Sub CmbFirmName_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CmbFirmName.KeyDown
        If e.KeyCode = Keys.Space Then
            CmbFirmName.ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' Moves focus to the ID box after the firms change, so the ID is entered after the firms that
    ''' scope its lookup.
    ''' </summary>
    Private Sub CmbFirmName_EditValueChanged(sender As Object, e As EventArgs) Handles CmbFirmName.EditValueChanged
        Me.cTxtBeneficiaryId.Focus()
    End Sub

    Private Sub CmbSegmentSelection_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbSegmentSelection.KeyDown
        If e.KeyCode = Keys.Space Then
            CmbSegmentSelection.ShowPopup()
        End If
    End Sub

    Private Sub LeProductCategory_KeyDown(sender As Object, e As KeyEventArgs) Handles LeProductCategory.KeyDown
        If e.KeyCode = Keys.Space Then
            LeProductCategory.ShowPopup()
        End If
    End Sub
    Private Sub LeMarginExchange_KeyDown(sender As Object, e As KeyEventArgs) Handles LeMarginExchange.KeyDown
        If e.KeyCode = Keys.Space Then
            LeMarginExchange.ShowPopup()
        End If
    End Sub
    ''' <summary>
    ''' Reloads the product categories when the button is pressed, in the same way as the firm list.
    ''' </summary>
    Private Sub LeProductCategory_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles LeProductCategory.ButtonClick
        LoadProductCategory()
    End Sub
    Private Sub LeMarginExchange_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles LeMarginExchange.ButtonClick
        LoadExchange()
    End Sub

    ''' <summary>
    ''' Selects the first row of the account grid and focuses the grid when it loads.
    ''' </summary>
    Private Sub grConBeneficiaryDetails_Load(sender As Object, e As EventArgs) Handles grConBeneficiaryDetails.Load
        grVwBenefiaryAcc.SelectRow(0)
        Me.grConBeneficiaryDetails.Focus()
    End Sub

    Private Delegate Sub InvokeCallback1()
    Private Delegate Sub InvokeCallback2()
    Private Delegate Sub InvokeCallback3()
    Private Delegate Sub InvokeCallback4()
    Private Delegate Sub InvokeCallback5()
    Private Delegate Sub InvokeCallback6()
    Private Delegate Sub InvokeCallback7()
    Private Delegate Sub InvokeCallback8()

End Class

' Validates a form's PAN number and address fields and handles its keyboard shortcuts. The current
' mode in _OptType decides which checks run. Escape in add or edit mode discards the edit after
' confirmation, returns the form to view mode, reloads the grid and shows the first change-log
' row. The P and N keys step through records in view mode only. Option Compare Text makes every
' string comparison here, including mode and menu-caption checks, case-insensitive.
Option Compare Text
Imports DevExpress.XtraCharts
Imports System.Reflection.Emit
Imports DevExpress.Office.Utils
Imports TORVEDOR
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports WindowsApplication1.someFunction
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraSpreadsheet.Layout
Imports CCMService.Entity
Imports System
Imports DevExpress.XtraEditors

Partial Public Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Read after FillGrid; column 1 of its first row is passed to DisplayData when leaving an
    ''' edit.
    ''' </summary>
    Private dsChangeLog As DataTable
    ''' <summary>
    ''' Helper used to clear the form's controls and toggle whether they can be edited.
    ''' </summary>
    Dim ldclass As LDcommonFunctions
    ''' <summary>
    ''' Current mode, compared with ADD_MODE, EDIT_MODE and VIEW_MODE; an empty value makes the
    ''' address and leDP handlers do nothing.
    ''' </summary>
    Private _OptType As String
    ''' <summary>
    ''' Set from leDP's text each time leDP is validated outside the empty mode.
    ''' </summary>
    Private _ID As Integer


    ''' <summary>
    ''' Only checks in add or edit mode. On the first failure it shows a message, sets e.Cancel so
    ''' focus cannot leave, and stops.
    ''' </summary>
    Private Sub ctxtPanNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtPANNumber.Validating

        Try
            If _OptType = ADD_MODE Or _OptType = EDIT_MODE Then

                Dim status As Boolean = False
                Dim numericPattern As String = RegularExpressionNumeric
                Dim alphabetPattern As String = RegularExpressionAlphabets
                Dim validate As New clsValidate.CustomValidationRule
                If _OptType = "" Then Exit Sub
                If sender.Text.ToString = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ERR_INV_PAN_REQUIRED, TITLE_PAN_REQUIRED)
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If


                ' The PAN is split by position, for example "ABCDE1234F" into "ABCDE", "1234" and
                ' "F", and each part is checked against its pattern. Text shorter than ten
                ' characters makes Substring throw, and the Catch then cancels validation as well.
                status = validate.Validate(ctxtPANNumber, ctxtPANNumber.Text.ToString.Substring(0, 5), alphabetPattern, ctxtPANNumber.Text, False)
                If status = False Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ERR_INV_PAN_FirstFiveAlpha, ERR_MSG_BUS)
                    e.Cancel = True
                    ctxtPANNumber.Focus()
                    Exit Sub
                End If

                status = validate.Validate(ctxtPANNumber, ctxtPANNumber.Text.ToString.Substring(5, 4), numericPattern, ctxtPANNumber.Text, False)
                If status = False Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ERR_INV_PAN_MiddleFourNumeric, ERR_MSG_BUS)
                    e.Cancel = True
                    ctxtPANNumber.Focus()
                    Exit Sub
                End If


                ' This is a one-character check at index 9; characters after the tenth are never
                ' examined.
                status = validate.Validate(ctxtPANNumber, ctxtPANNumber.Text.ToString.Substring(9, 1), alphabetPattern, "", False)
                If status = False Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ERR_INV_PAN_LastAlpha, ERR_MSG_BUS)
                    e.Cancel = True
                    ctxtPANNumber.Focus()
                    Exit Sub
                End If

            End If


        Catch ex As Exception
            ' Any exception, including a too-short PAN, keeps focus in the field.
            e.Cancel = True
            HandleException(ex, Me)
        End Try

    End Sub

    Private Sub frmMasterPOA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Escape is acted on only while editing, and only if the user answers Yes to
                ' discarding the changes.
                If _OptType = ADD_MODE Or _OptType = EDIT_MODE Then

                    If XtraMessageBox.Show(DISCARD_CHANGES, TITLE_DISCARD_CHANGES + Me.Text, MessageBoxButtons.YesNo) =
                                                                                                    DialogResult.Yes Then
                        _OptType = VIEW_MODE
                        ldclass.LD_ClearControls(Me)
                        ldclass.LD_EnableChange(Me, False)
                        ' In view mode every menu item is enabled except the one captioned
                        ' MENU_QUIT.
                        For Each mnu In brMainMenu.Items
                            If mnu.Caption = MENU_QUIT Then
                                mnu.Enabled = False
                            Else
                                mnu.Enabled = True
                            End If
                        Next
                        FillGrid()

                        ' The navigator is re-enabled and the first row displayed only if the
                        ' reloaded change log has rows.
                        If dsChangeLog.Rows.Count > 0 Then
                            DNFillDisplay.Enabled = True
                            DisplayData(dsChangeLog.Rows(0)(1).ToString())
                        End If


                    End If
                End If
            End If

            ' This runs after the Escape branch, so a confirmed Escape switches to view mode
            ' first. Plain letter keys navigate only outside add and edit, so typing P or N into a
            ' field never moves records.
            If _OptType <> ADD_MODE And _OptType <> EDIT_MODE Then

                If e.KeyCode = Keys.P Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
                End If

            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Address 1 becomes mandatory once Address 2 has text; cancelling holds focus until it is
    ''' filled.
    ''' </summary>
    Private Sub ctxtAddress1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtAddress1.Validating

        Try
            If _OptType = "" Then Exit Sub
            If ctxtAddress2.Text.ToString.Trim <> "" Then
                If ctxtAddress1.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show(ERR_INV_ADDRESS_REQ, TITLE_VALIDATION_FAILED + Me.Text, MessageBoxButtons.OK)
                    e.Cancel = True
                    ctxtAddress1.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the same message as the Address 1 check and moves focus, but leaves e.Cancel unset, so
    ''' the user can still move on.
    ''' </summary>
    Private Sub ctxtAddress2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtAddress2.Validating

        Try
            If _OptType = "" Then Exit Sub
            If ctxtAddress2.Text.ToString.Trim <> "" Then
                If ctxtAddress1.Text.ToString.Trim = "" Then
                    Dim result As DialogResult = XtraMessageBox.Show(ERR_INV_ADDRESS_REQ, TITLE_VALIDATION_FAILED + Me.Text, MessageBoxButtons.OK)
                    ctxtAddress1.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Checks lines in order: a filled Address 3 needs Address 1 first, then Address 2, and only
    ''' the first missing line is reported.
    ''' </summary>
    Private Sub ctxtAddress3_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtAddress3.Validating
        Try
            If _OptType = "" Then Exit Sub
            If ctxtAddress3.Text.ToString.Trim <> "" Then
                If ctxtAddress1.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show(ERR_INV_ADDRESS_REQ, TITLE_VALIDATION_FAILED + Me.Text, MessageBoxButtons.OK)
                    ctxtAddress1.Focus()
                    Exit Sub
                ElseIf ctxtAddress2.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show(ERR_INV_ADDRESS_2_REQ, TITLE_VALIDATION_FAILED + Me.Text, MessageBoxButtons.OK)
                    ctxtAddress2.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub leDP_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leDP.Validated
        If _OptType = "" Then
            Exit Sub
        Else
            ' Val reads the leading numeric part of the text, so "12abc" gives 12 and non-numeric
            ' text gives 0. The Double is then converted implicitly to Integer.
            _ID = Val(leDP.Text)
        End If

    End Sub

End Class

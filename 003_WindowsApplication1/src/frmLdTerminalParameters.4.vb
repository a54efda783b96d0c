' Handles the terminal-parameters form's toolbar clicks, record navigation and field validation.
' Toolbar clicks become class events, while the navigator and the grid both pick a terminal and
' firm pair and hand it to FillData. Validating handlers reject blank or duplicate terminal
' numbers against LD_TRANSACTION_PARAM and check client codes through SP_GET_CLIENT_NAME; on
' failure they cancel the focus change and show a tooltip. The blank-code and jobbing-client
' fields disable each other, so only one can hold a value at a time. Option Compare Text makes
' every string comparison here, including the Select Case on item names, ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views
Imports DevExpress.Xpo.DB

Partial Public Class FrmLdTerminalParameters
    Inherits DevExpress.XtraEditors.XtraForm
#Region "Control Events"
    ''' <summary>
    ''' Maps the clicked toolbar item's Name to the matching class event, so the consumers of those
    ''' events do the actual work. A name not listed here is ignored.
    ''' </summary>
    Private Sub LDBarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            Select Case e.Item.Name
                Case "BarBtnNew"
                    RaiseEvent AddNewClick()
                Case "BarBtnSave"
                    RaiseEvent SaveClick()
                Case "BarBtnDelete"
                    RaiseEvent DeleteClick()
                Case "BarBtnModify"
                    RaiseEvent ModifyClick()
                Case "BarBtnRefresh"
                    RaiseEvent RefreshClick()
                Case "BarBtnClose"
                    RaiseEvent CloseClick()
                Case "BarBtnCancel"
                    RaiseEvent CancelClick()
                Case "BarBtnPrint"
                    RaiseEvent PrintClick()
            End Select
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Works out the target row from the navigator's current Position and the button pressed. Any
    ''' other button type keeps the current position.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            Dim POS As Integer
            POS = dnFillDisplay.Position
            If e.Button.ButtonType = NavigatorButtonType.First Then
                POS = 0
            ElseIf e.Button.ButtonType = NavigatorButtonType.Next Then
                POS += 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Prev Then
                POS -= 1
            ElseIf e.Button.ButtonType = NavigatorButtonType.Last Then
                ' Last is taken from the row count, so an empty table gives -1.
                POS = dtTdlFirmNo.Rows.Count - 1
            End If
            ' POS is not clamped. With 5 rows, pressing Next at position 4 gives 5, so FillData is
            ' skipped, but GetFirmNumberGrid still receives 5.
            If POS >= 0 And POS < dtTdlFirmNo.Rows.Count Then
                FillData(CStr(dtTdlFirmNo.Rows(POS).Item("PRM_TERMINAL")), CStr(dtTdlFirmNo.Rows(POS).Item("FIRM_NO")))
            End If
            GetFirmNumberGrid(POS)
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Negative row handles are not data rows, so they are skipped and the form keeps its current
    ''' contents.
    ''' </summary>
    Private Sub grVwTerminalParam_FocusedRowChanged(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwTerminalParam.FocusedRowChanged
        Try
            Dim f As Integer = grVwTerminalParam.FocusedRowHandle
            If f >= 0 Then
                FillData(CStr(grVwTerminalParam.GetRowCellValue(f, "PRM_TERMINAL")), CStr(grVwTerminalParam.GetRowCellValue(f, "FIRM_NO")))
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' A blank terminal number is refused outright. Otherwise the number must not already exist for
    ''' any selected firm or for the chosen exchange.
    ''' </summary>
    Private Sub cTxtTerminalNo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtTerminalNo.Validating

        Try
            If cTxtTerminalNo.Text = "" Then
                Call objToolTip.ShowToolTip(cTxtTerminalNo, "Blank Not Allowed", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            Else

                Dim strfirmNo As String = ""
                ' Collects the firm numbers of rows whose FN_STATUS equals 1. Each is followed by
                ' a comma so that the exchange value can close the IN list.
                For inti As Integer = 0 To GrVwFirmNumber.RowCount - 1
                    If GrVwFirmNumber.GetRowCellValue(inti, "FN_STATUS") = 1 Then

                        ' The visible row index is mapped to its data-source index, so sorting or
                        ' filtering the grid still reads the matching row of dtBindFirmNos.
                        strfirmNo += dtBindFirmNos.Rows(GrVwFirmNumber.GetDataSourceRowIndex(inti))("FIRM_NO").ToString + ","
                    End If

                Next

                Dim strQry As String = ""
                Dim strSQLError As String = ""
                Dim dtExists As New DataTable
                ' For example, firms 10 and 12 with exchange X and terminal O'1 give FIRM_NO in (
                ' 10,12,'X') AND PRM_TERMINAL = 'O''1'. Doubling the quote keeps the apostrophe
                ' inside the literal.
                strQry = "SELECT * FROM LD_TRANSACTION_PARAM WHERE FIRM_NO in ( " + strfirmNo + "'" & LeExchange.EditValue & "') AND PRM_TERMINAL = '" & cTxtTerminalNo.Text.Replace("'", "''") & "'"
                dtExists = clsSQL.ExecuteQuery(strQry, DBConnectionString, DB_Schema, DB_Type(0), strSQLError, Nothing)
                ' A Nothing result, which is what a failed query leaves with its message in
                ' strSQLError, is not treated as a duplicate, so validation passes.
                If Not dtExists Is Nothing Then
                    If dtExists.Rows.Count > 0 Then
                        Call objToolTip.ShowToolTip(cTxtTerminalNo, "Duplicate Terminal No ", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                        e.Cancel = True
                        cTxtTerminalNo.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Clearing the blank code re-enables the jobbing client and disables the left and right
    ''' character spinners. Entering a code does the reverse and looks the client up.
    ''' </summary>
    Private Sub cTxtBlankCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtBlankCode.Validating
        Try
            If (cTxtBlankCode.Text = "") Then
                cTxtProClientName.Text = ""
                cTxtJobbingClient.Enabled = True
                SPLeftChar.Enabled = False
                SpRightChar.Enabled = False
            Else

                cTxtJobbingClient.Enabled = False
                SPLeftChar.Enabled = True
                SpRightChar.Enabled = True
                Dim dtclientName As New DataTable
                Dim strError As String = ""
                Dim strSpName As String = ""
                ' The procedure name and the quoted code are joined with no separator. For
                ' example, code AB becomes SP_GET_CLIENT_NAME'AB'.
                strSpName = "SP_GET_CLIENT_NAME" + "'" + cTxtBlankCode.Text.Replace("'", "''") + "'"

                dtclientName = clsSQL.ExecuteQuery(strSpName, DBConnectionString, DB_Schema, DB_Type(0), strError, Nothing)
                ' Only a Nothing result rejects the code. An empty table is accepted, and the
                ' client name field is not filled here.
                If dtclientName Is Nothing Then
                    Call objToolTip.ShowToolTip(cTxtBlankCode, "Incorrect Client Id", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                    cTxtBlankCode.Focus()
                End If

            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the blank-code handler: a non-blank jobbing client disables the blank-code field,
    ''' and clearing it enables that field again.
    ''' </summary>
    Private Sub cTxtJobbingClient_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtJobbingClient.Validating
        Try
            If cTxtJobbingClient.Text = "" Then
                cTxtJobbingClientName.Text = ""
                cTxtBlankCode.Enabled = True
            Else

                cTxtBlankCode.Enabled = False
                Dim dtclientName As New DataTable
                Dim strError As String = ""
                Dim strSpName As String = ""

                ' Builds the same lookup string as the blank-code check, with any quote in the
                ' code doubled.
                strSpName = "SP_GET_CLIENT_NAME" + "'" + cTxtJobbingClient.Text.Replace("'", "''") + "'"

                dtclientName = clsSQL.ExecuteQuery(strSpName, DBConnectionString, DB_Schema, DB_Type(0), strError, Nothing)
                If dtclientName Is Nothing Then
                    Call objToolTip.ShowToolTip(cTxtJobbingClient, "Incorrect Client Id", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                    cTxtJobbingClient.Focus()
                End If

            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The character-appearance combo and the delivery code only apply when a delivery character is
    ''' given, so both follow whether this field is blank.
    ''' </summary>
    Private Sub cTxtdelCharInCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtdelCharInCode.Validating
        Try
            If cTxtdelCharInCode.Text = "" Then
                CmbcharAppearanceIncode.Enabled = False
                cTxtDeliveryCode.Enabled = False
            Else
                CmbcharAppearanceIncode.Enabled = True
                cTxtDeliveryCode.Enabled = True
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checks each keystroke against the "AN" rule for this control's name. A rejected key becomes
    ''' Chr(0), which the text box discards.
    ''' </summary>
    Private Sub cTxtTerminalNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtTerminalNo.KeyPress
        Try
            Dim objRule As New clsValidate.CustomValidationRule()
            Dim isValid As Boolean = objRule.Validate(Me, e.KeyChar, sender.Name.ToString, "AN", False)
            If isValid = False Then
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same "AN" keystroke filter to the include/exclude code.
    ''' </summary>
    Private Sub cTxtIncludeExcludeCode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtIncludeExcludeCode.KeyPress
        Try
            Dim objRule As New clsValidate.CustomValidationRule()
            Dim isValid As Boolean = objRule.Validate(Me, e.KeyChar, sender.Name.ToString, "AN", False)
            If isValid = False Then
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub




    ''' <summary>
    ''' Applies the same "AN" keystroke filter to the right-character spinner.
    ''' </summary>
    Private Sub SpRightChar_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SpRightChar.KeyPress
        Dim objRule As clsValidate.CustomValidationRule

        Try
            objRule = New clsValidate.CustomValidationRule()

            Dim isValid As Boolean = objRule.Validate(Me, e.KeyChar, sender.Name.ToString, "AN", False)

            If isValid = False Then

                e.KeyChar = Chr(0)

            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same "AN" keystroke filter to the left-character spinner.
    ''' </summary>
    Private Sub SPLeftChar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SPLeftChar.KeyPress
        Dim objRule As clsValidate.CustomValidationRule

        Try
            objRule = New clsValidate.CustomValidationRule()

            Dim isValid As Boolean = objRule.Validate(Me, e.KeyChar, sender.Name.ToString, "AN", False)

            If isValid = False Then

                e.KeyChar = Chr(0)

            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' F2 passes the control's name to MyHelpButtonClicked, which decides which lookup to open.
    ''' </summary>
    Private Sub cTxtJobbingClient_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtJobbingClient.KeyDown
        If e.KeyCode = Keys.F2 Then Call MyHelpButtonClicked(sender.Name)
    End Sub

    ''' <summary>
    ''' Delivery code uses the same F2 lookup, keyed by its control name.
    ''' </summary>
    Private Sub cTxtDeliveryCode_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtDeliveryCode.KeyDown
        If e.KeyCode = Keys.F2 Then Call MyHelpButtonClicked(sender.Name)
    End Sub

    ''' <summary>
    ''' Blank code uses the same F2 lookup, keyed by its control name.
    ''' </summary>
    Private Sub cTxtBlankCode_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtBlankCode.KeyDown
        If e.KeyCode = Keys.F2 Then Call MyHelpButtonClicked(sender.Name)
    End Sub

    ''' <summary>
    ''' A blank delivery code clears the delivery client name. A non-blank code goes through the
    ''' same SP_GET_CLIENT_NAME check, and only a Nothing result cancels validation.
    ''' </summary>
    Private Sub cTxtDeliveryCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtDeliveryCode.Validating
        Try
            If cTxtDeliveryCode.Text = "" Then
                cTxtDeliveryClientName.Text = ""
            Else
                Dim dtclientName As New DataTable
                Dim strError As String = ""
                Dim strSpName As String = ""

                strSpName = "SP_GET_CLIENT_NAME" + "'" + cTxtDeliveryCode.Text.Replace("'", "''") + "'"
                dtclientName = clsSQL.ExecuteQuery(strSpName, DBConnectionString, DB_Schema, DB_Type(0), strError, Nothing)
                If dtclientName Is Nothing Then
                    Call objToolTip.ShowToolTip(cTxtDeliveryCode, "Incorrect Client Id", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                    cTxtDeliveryCode.Focus()
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
#End Region
End Class

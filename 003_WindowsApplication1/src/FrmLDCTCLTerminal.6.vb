' Runs the terminal form's screen behaviour. On load it builds the toolbar, binds the lookup lists
' and fills the grid, then shows the first record. Navigator clicks and grid focus changes re-show
' the chosen row, and toolbar clicks raise the form's events. Keystrokes are checked through
' CustomValidationRule, and Leave and EditValueChanged handlers move the user across the tab
' pages. Option Compare Text makes every string "=", "<>" and Select Case comparison here
' case-insensitive, including the mode and toolbar-name checks.
Option Compare Text

#Region " Import "

Imports System.ComponentModel
Imports System.ServiceModel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraPrinting.Native.Annotation
Imports Oracle.ManagedDataAccess.Client
Imports WindowsApplication1.LDCommon
Imports WindowsApplication1.LDCrystal

#End Region

Partial Public Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Define Varible "

#End Region

#Region " Form Events "

    ''' <summary>
    ''' The order matters: the toolbar is built and its state set before pFillGrid runs, and
    ''' dtFillGrid is read only after pFillGrid has filled it.
    ''' </summary>
    Private Sub FrmLDCTCLTerminal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Left = 0
            Me.Top = 0
            ' ArrayList.Add returns the new item's index, so frmALTerminal sits at 0,
            ' frmAddNewSchedule at 1, and so on up to frmNext at 7. The whole list is then handed
            ' to LD_ToolBar.
            Dim arr As New ArrayList : arr.Add(ModuleConstants.frmALTerminal)
            Dim MstrNSave As Integer = arr.Add(ModuleConstants.frmAddNewSchedule)
            Dim MstrNNew As Integer = arr.Add(ModuleConstants.frmAddNewStart)
            Dim MstrNDelete As Integer = arr.Add(ModuleConstants.frmDelete)
            Dim MstrNFind As Integer = arr.Add(ModuleConstants.frmFind)
            Dim MstrNheckResult As Integer = arr.Add(ModuleConstants.frmCheckResult)
            Dim MstrNPrevious As Integer = arr.Add(ModuleConstants.frmPrevious)
            Dim MstrNNext As Integer = arr.Add(ModuleConstants.frmNext)
            ' The connection-mode and market-segment lists are bound here, while the city list is
            ' bound separately when LeCity's handle is created.
            Call pBindConnectionMode()
            Call pBindMarketSegment()
            ' The firm grid is read-only, so it serves only to pick which record is shown.
            grVwFirm.OptionsBehavior.Editable = False
            Call LD_ToolBar(Me, LDBarManager, Bar1, arr)
            Call LD_EnableDisableToolBar(LDBarManager, ModuleConstants.barCheckResult)
            Call LD_EnableChange(Me, False)
            Call pEnableDisableToolBarButton()
            Call pFillGrid()
            ' Row 0 of dtFillGrid is read only when pFillGrid returned at least one row, so the
            ' remaining steps still run when it returns none.
            If dtFillGrid.Rows.Count > 0 Then
                ' The first row's CTCL number and name drive the initial detail display, the same
                ' pair the navigator passes for any other row.
                Call pGridShow(dtFillGrid.Rows(0)(ModuleConstants.IFCtclNo).ToString, dtFillGrid.Rows(0)(ModuleConstants.IFName).ToString)
            End If
            Call pDisplayRecords()
            If dtFillGrid.Rows.Count > 0 Then
                ' Passing Nothing as the second argument matches the call the navigator makes for
                ' the focused row.
                Call pEditDisplayRecords(dtFillGrid.Rows(0)(ModuleConstants.IFName).ToString, Nothing)
            End If
            CmbFirmNumber.Focus()
            XtraTabControl1.SelectedTabPage = XtraTabPage1
            WaitForm.Instance(False) = False
        Catch ex As Exception
            ' An exception at any step stops the rest of the load, so later steps such as focusing
            ' CmbFirmNumber and selecting the first tab are skipped.
            Call LDException.HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the clicked bar item's name to one of the form's events. Names not listed fall through
    ''' and do nothing. The item named by barCheckResult raises editContactPerson.
    ''' </summary>
    Private Sub LDBarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            Select Case e.Item.Name
                Case ModuleConstants.BarNew
                    RaiseEvent newTerminal()
                Case ModuleConstants.BarMarketEdit
                    RaiseEvent editTerminal()
                Case ModuleConstants.BarAuthorPerson
                    RaiseEvent editAuthorPerson()
                Case ModuleConstants.barCheckResult
                    RaiseEvent editContactPerson()
                Case ModuleConstants.BarFirmNumber
                    RaiseEvent editFirmNumber()
                Case ModuleConstants.BarOExemption
                    RaiseEvent editOExemption()
                Case ModuleConstants.BarWeeklyRestDay
                    RaiseEvent editRestDayDetail()
                Case ModuleConstants.BarCancel
                    RaiseEvent cancelTerminal()
            End Select
        Catch ex As Exception
            Call LDException.HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' MstrNPosition starts from the navigator's own position and is then moved by the button type.
    ''' For example, with 5 rows at position 4, Next gives 5, which fails the range check, so
    ''' nothing is redrawn. Prev at 0 gives -1 and is skipped the same way. Other button types keep
    ''' the navigator's position and redisplay that row.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            MstrNPosition = Me.dnFillDisplay.Position
            If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.First Then
                MstrNPosition = 0
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Last Then
                MstrNPosition = Me.dtFillGrid.Rows.Count - 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Next Then
                MstrNPosition = MstrNPosition + 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Prev Then
                MstrNPosition = MstrNPosition - 1
            End If
            ' The shared field MstrNPosition keeps the out-of-range value even when this check
            ' skips the display.
            If MstrNPosition >= 0 And MstrNPosition < Me.dtFillGrid.Rows.Count Then
                Call pGridShow(Me.dtFillGrid.Rows(MstrNPosition)(ModuleConstants.IFCtclNo).ToString, Me.dtFillGrid.Rows(MstrNPosition)(ModuleConstants.IFName).ToString)
                Call pEditDisplayRecords(Me.dtFillGrid.Rows(MstrNPosition)(ModuleConstants.IFName).ToString, Nothing)
            End If
        Catch ex As Exception
            Call LDException.HandleException(ex, Me)
        End Try
    End Sub

#End Region

#Region " Control Events "
    ''' <summary>
    ''' The rule lookup gets the sender's type name, not the control's name, so all seven bound
    ''' controls pass identical arguments when they share a type. A rejected key has its KeyChar
    ''' overwritten.
    ''' </summary>
    Private Sub cTxtODAuthPerson_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtAPSFatherName.KeyPress, cTxtAPSCity.KeyPress, cTxtAPDPermntPincode.KeyPress, cTxtContactPerson.KeyPress, cTxtODAuthPerson.KeyPress, cTxtAPSName.KeyPress, cTxtAPDPermCity.KeyPress
        Dim c As New clsValidate.CustomValidationRule
        Dim lvb As Boolean = c.Validate(Me, e.KeyChar, sender.GetType.Name, ModuleConstants.KeyPressRule, False)
        If lvb = False Then
            e.KeyChar = ""
        End If
    End Sub
    ''' <summary>
    ''' Same check as the shared handler, but limited to the current-address pincode and with no
    ''' exception handling.
    ''' </summary>
    Private Sub cTxtAPDPincode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtAPDPincode.KeyPress
        Dim c As New clsValidate.CustomValidationRule
        Dim lvb As Boolean = c.Validate(Me, e.KeyChar, sender.GetType.Name, ModuleConstants.KeyPressRule, False)
        If lvb = False Then
            e.KeyChar = ""
        End If
    End Sub
    ''' <summary>
    ''' The focused row's IF_CTCL_NO is shown together with the text already in cTxtODCtclNo.
    ''' </summary>
    Private Sub grVwFirm_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwFirm.FocusedRowChanged
        Try
            ' Handle 0 is the first data row and negative handles are not data rows, so focusing
            ' a non-data row changes nothing here.
            If grVwFirm.FocusedRowHandle >= 0 Then
                Call pGridShow(grVwFirm.GetFocusedRowCellValue("IF_CTCL_NO"), Me.cTxtODCtclNo.Text)
                ' The firm name is copied into CmbFirmNumber only when that row's TC_NO_COUNT
                ' equals exactly 1.
                If grVwFirm.GetRowCellValue(grVwFirm.FocusedRowHandle, "TC_NO_COUNT") = 1 Then
                    Me.CmbFirmNumber.Text = grVwFirm.GetFocusedRowCellValue("IF_NAME").ToString.Trim
                End If
            End If
        Catch ex As Exception
            Call LDException.HandleException(ex, Me)
        End Try
    End Sub

    Private Sub cTxtUserID_EditValueChanged(sender As Object, e As EventArgs) Handles cTxtUserID.EditValueChanged

    End Sub

    ''' <summary>
    ''' Leaving the user ID box sends focus to the first address line.
    ''' </summary>
    Private Sub cTxtUserID_Leave(sender As Object, e As EventArgs) Handles cTxtUserID.Leave
        Me.cTxtAddress1.Focus()

    End Sub
    ''' <summary>
    ''' Fax number keystrokes go through the same type-name rule, with any exception passed to
    ''' LDException.
    ''' </summary>
    Private Sub cTxtFaxNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtFaxNo.KeyPress
        Try
            Dim c As New clsValidate.CustomValidationRule
            Dim lvb As Boolean = c.Validate(Me, e.KeyChar, sender.GetType.Name, ModuleConstants.KeyPressRule, False)
            If lvb = False Then
                e.KeyChar = ""
            End If
        Catch ex As Exception
            Call LDException.HandleException(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Email keystrokes use the same check. Whether a character is allowed depends only on what
    ''' Validate returns for this control type and KeyPressRule.
    ''' </summary>
    Private Sub cTxtEmailID_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cTxtEmailID.KeyPress
        Try
            Dim c As New clsValidate.CustomValidationRule
            Dim lvb As Boolean = c.Validate(Me, e.KeyChar, sender.GetType.Name, ModuleConstants.KeyPressRule, False)
            If lvb = False Then
                e.KeyChar = ""
            End If
        Catch ex As Exception
            Call LDException.HandleException(ex, Me)
        End Try
    End Sub
    Private Sub cTxtUserID_Leave_1(sender As Object, e As EventArgs) Handles cTxtUserID.Leave
        Me.cTxtAddress1.Focus()
    End Sub


    ''' <summary>
    ''' Leaving the connection-mode box opens the second tab page and starts entry at the applicant
    ''' name.
    ''' </summary>
    Private Sub CboConnectionMode_Leave(sender As Object, e As EventArgs) Handles CboConnectionMode.Leave
        Me.XtraTabControl1.SelectedTabPage = XtraTabPage2
        Me.cTxtAPSName.Focus()
    End Sub


    ''' <summary>
    ''' Only a six-character permanent pincode moves entry on to the third tab. Any other length
    ''' leaves the user on the current page.
    ''' </summary>
    Private Sub cTxtAPDPermntPincode_Leave(sender As Object, e As EventArgs) Handles cTxtAPDPermntPincode.Leave
        Try
            If Me.cTxtAPDPermntPincode.Text <> "" And Me.cTxtAPDPermntPincode.Text.Length = 6 Then
                Me.XtraTabControl1.SelectedTabPage = XtraTabPage3
                Me.CboODRelationship.Focus()
            End If
        Catch ex As Exception
            Call LDException.HandleException(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' A non-empty firm number moves focus to the market-segment label. This handler never sets
    ''' e.Cancel, so a blank value does not block leaving the field.
    ''' </summary>
    Private Sub CmbFirmNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CmbFirmNumber.Validating
        If Me.CmbFirmNumber.Text <> "" Then
            Me.LblMarketSegment.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Pressing Space opens the drop-down list. The same pattern repeats for each lookup and combo
    ''' box below.
    ''' </summary>
    Private Sub CmbFirmNumber_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbFirmNumber.KeyDown
        If e.KeyCode = Keys.Space Then
            Me.CmbFirmNumber.ShowPopup()
        End If
    End Sub

    Private Sub CboMarketSegment_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CboMarketSegment.KeyDown
        If e.KeyCode = Keys.Space Then
            Me.CboMarketSegment.ShowPopup()
        End If
    End Sub
    Private Sub CboConnectionMode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CboConnectionMode.KeyDown
        If e.KeyCode = Keys.Space Then
            Me.CboConnectionMode.ShowPopup()
        End If
    End Sub
    Private Sub CboODRelationship_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CboODRelationship.KeyDown
        If e.KeyCode = Keys.Space Then
            Me.CboODRelationship.ShowPopup()
        End If
    End Sub
    Private Sub CmbODStatus_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbODStatus.KeyDown
        If e.KeyCode = Keys.Space Then
            Me.CmbODStatus.ShowPopup()
        End If
    End Sub
    Private Sub CboODPurpose_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CboODPurpose.KeyDown
        If e.KeyCode = Keys.Space Then
            Me.CboODPurpose.ShowPopup()
        End If
    End Sub
    ''' <summary>
    ''' The grid takes focus as soon as its control loads.
    ''' </summary>
    Private Sub grConCTCLTerminal_Load(sender As Object, e As EventArgs) Handles grConCTCLTerminal.Load
        Me.grConCTCLTerminal.Focus()
    End Sub
    Private Sub LeCTCLState_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles LeCTCLState.KeyDown
        If e.KeyCode = Keys.Space Then
            Me.LeCTCLState.ShowPopup()
        End If
    End Sub


    ''' <summary>
    ''' A blank state is refused in every mode except Add. Setting e.Cancel keeps focus in the box,
    ''' and a tooltip points at it.
    ''' </summary>
    Private Sub LeCTCLState_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles LeCTCLState.Validating
        Try
            If Me.LeCTCLState.Text = "" And mstrMode <> ModuleConstants.Add Then
                LDToolTip.ShowToolTip(Me.LeCTCLState, ModuleConstants.msgTCMPasteCollegeMessage, Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            Call LDException.HandleException(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Choosing a value jumps at once to the second tab, so the Leave handler then repeats a move
    ''' that has already happened.
    ''' </summary>
    Private Sub CboConnectionMode_EditValueChanged(sender As Object, e As EventArgs) Handles CboConnectionMode.EditValueChanged
        Me.XtraTabControl1.SelectedTabPage = XtraTabPage2
        Me.cTxtAPSName.Focus()
    End Sub


    ''' <summary>
    ''' A change jumps to tab 3 only once six characters are present, as in the Leave handler.
    ''' </summary>
    Private Sub cTxtAPDPermntPincode_EditValueChanged(sender As Object, e As EventArgs) Handles cTxtAPDPermntPincode.EditValueChanged
        ' Typing the sixth character moves on straight away, without waiting for the field to lose
        ' focus.
        If Me.cTxtAPDPermntPincode.Text.Length = 6 Then
            Me.XtraTabControl1.SelectedTabPage = XtraTabPage3
            Me.CboODRelationship.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The city list is bound when the control's window handle is created, so the list is ready
    ''' before the user can open it.
    ''' </summary>
    Private Sub LeCity_HandleCreated(sender As Object, e As EventArgs) Handles LeCity.HandleCreated
        Call pBindCity()
    End Sub
    Private Sub LeCity_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles LeCity.KeyDown
        If e.KeyCode = Keys.Space Then
            Me.LeCity.ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' A blank city is refused outside Add mode, the same way as the state rule.
    ''' </summary>
    Private Sub LeCity_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles LeCity.Validating
        If Me.LeCity.Text = "" And mstrMode <> ModuleConstants.Add Then
            LDToolTip.ShowToolTip(Me.LeCity, ModuleConstants.msgTCMCityMessage, Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' The applicant's city text box follows the same blank-outside-Add rule, using its own message
    ''' constant.
    ''' </summary>
    Private Sub cTxtAPSCity_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtAPSCity.Validating
        If Me.cTxtAPSCity.Text = "" And mstrMode <> ModuleConstants.Add Then
            LDToolTip.ShowToolTip(Me.cTxtAPSCity, ModuleConstants.msgTCMAPSCityMessage, Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub
#End Region

End Class

' Shows one remisier's details read-only, loads the lookup lists for the state, bank and holiday
' editors, and passes toolbar clicks on to form events. On load the form clears and locks its
' controls, queries the remisier record for the current user, and keeps its RemisierUID in
' msRemisierUID before filling the controls through RemisierDetailCtrlPopulation. Escape-to-cancel
' runs Close_Click, which repeats the clear, lock and refill cycle from that same UID, so the load
' has to run first. Each lookup editor fills itself when its handle is created. Shared handlers
' screen key presses in the numeric fields and validate both email fields.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports TORVEDOR.LDcommonFunctions

Partial Public Class frmRemisierDetails
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub frmRemisierDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim CtrlPressed = Keys.ControlKey
        Dim result As String

        ' Only Escape is handled. Yes discards the edits through Close_Click, and No leaves the
        ' form unchanged.
        If e.KeyCode = Keys.Escape Then
            result = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to cancel the entry?", "Cancel - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                Close_Click()
            ElseIf result = DialogResult.No Then
                Exit Sub
            End If
        End If

    End Sub
    Private Sub Close_Click()

        Try
            ' Clearing and then locking puts the form back in view mode before it is refilled, so
            ' any unsaved edits are lost.
            LD_ClearControls(Me)
            LD_EnableChange(Me, False)

            ' Items tagged ToolBarsNewDelete are hidden and every other item is shown, so view
            ' mode never offers new or delete. The load handler runs the same loop.
            For Each objbar In brMainMenu.Items
                If objbar.Tag = ToolBarsNewDelete Then

                    objbar.visible = False
                Else
                    objbar.visible = True
                End If
            Next

            ' Refills from the UID kept at load time. If the load query returned no rows,
            ' msRemisierUID still holds its earlier value.
            RemisierDetailCtrlPopulation(msRemisierUID)

        Catch ex As Exception
            LD_MsgBox(ex, Me)
        End Try

    End Sub
    Private Sub frmMember_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With the window's close button disabled, the form can only be closed through its toolbar
        ' or key handling.
        LD_DisableCloseButton(Me.Handle)
        LD_ClearControls(Me)
        LD_EnableChange(Me, False)

        Me.Left = 0
        Me.Top = 0

        Dim alErrControl As New ArrayList()
        Dim sErrMessage As String = ""


        ' dtStartdate is the only control placed in the list handed to LD_ToolBar.
        alErrControl.Add(dtStartdate)

        Dim sSQL As String
        ' Sets the start date to today before the record is read.
        dtStartdate.Text = DateTime.Today
        sSQL = CCM_SelectCmd
        ' Builds the query from CCM_SelectCmd followed by getRemmisierDeails called with mode 3
        ' and an empty third argument. The holiday lookups call the same function with mode 6.
        sSQL = sSQL & getRemmisierDeails(CCM_UserID, 3, "", sAppSource)
        mdtExchange = LDdbFuncs.dbGetDataTable(sSQL, CCM_Conn, sOraKey, sOraIV(0), sErrMessage, sAppSource)
        ' Only the first row's RemisierUID is used. When there are no rows, population still runs
        ' with the value msRemisierUID already held.
        If mdtExchange.Rows.Count > 0 Then

            msRemisierUID = mdtExchange.Rows(0)("RemisierUID").ToString.Trim
        End If
        RemisierDetailCtrlPopulation(msRemisierUID)


        LD_ToolBar(Me, brMainMenu, Bar2, alErrControl)

        ' This loop runs after LD_ToolBar, so its visibility choice is the last one applied here.
        For Each objbar In brMainMenu.Items
            If objbar.Tag = ToolBarsNewDelete Then

                objbar.visible = False
            Else
                objbar.visible = True
            End If
        Next


        ' Hides the shared wait form once loading is finished.
        WaitForm.Instance.Visible = False

    End Sub
    Private Sub actionprocess(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Each toolbar item Name is matched against the action constants and raises the
            ' matching event. Names that match none of them are ignored, and exceptions thrown by
            ' the event handlers are reported through LD_MsgBox.
            Select Case e.Item.Name
                Case cAddLang
                    RaiseEvent OnAddNewE()
                Case cEdit
                    RaiseEvent OnEditE()
                Case cSave
                    RaiseEvent OnSaveE()
                Case cPrevious
                    RaiseEvent OnPreviousE()
                Case cNext
                    RaiseEvent OnNextE()
                Case cCancel
                    RaiseEvent OnCancelE()
                Case cExit
                    RaiseEvent OnExitE()
            End Select
        Catch ex As Exception
            LD_MsgBox(ex, Me)
        End Try
    End Sub
    Private Sub frmRemisierDetails_HandleCreated(sender As Object, e As EventArgs) Handles leStateName.HandleCreated
        Dim sSQL As String = ""
        Dim sErrMsg As String = ""
        Try
            With leStateName
                ' This guard fills the list only once. Because the column is added inside the
                ' guard, a later handle creation with the data source already set adds no
                ' duplicate State Name column.
                If .Properties.DataSource Is Nothing Then
                    sSQL = getStateLookup(CCM_UserID, 5, "", sAppSource)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("StateName", 25, "State Name"))
                    .Properties.DataSource = LDdbFuncs.dbGetDataTable(sSQL, CCM_Conn, sOraKey, sOraIV(0), sErrMsg, sAppSource).DefaultView
                    .Properties.DisplayMember = "StateName"
                    .Properties.ValueMember = "StateName"
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If

            End With

        Catch ex As Exception
            LD_MsgBox(ex, Nothing)
        End Try
    End Sub


    Private Sub frmRemisierDetails_HandleCreated_1(sender As Object, e As EventArgs) Handles leBankName.HandleCreated
        Dim sSQL As String = ""
        Dim sErrMsg As String = ""
        ' The data source is reset first, so the guard below always passes and the bank list is
        ' reloaded each time the handle is created. The column-count check keeps the Bank_Name
        ' column from being added twice.
        leBankName.Properties.DataSource = Nothing
        Try
            With leBankName
                If .Properties.DataSource Is Nothing Then

                    sSQL = getLDbanklookup(CCM_UserID, 6, "", sAppSource)
                    .Properties.DataSource = LDdbFuncs.dbGetDataTable(sSQL, CCM_Conn, sOraKey, sOraIV(0), sErrMsg, sAppSource).DefaultView
                    If .Properties.Columns.Count = 0 Then

                        Dim List = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Bank_Name", 30, "Bank Name"))

                    End If
                    .Properties.DisplayMember = "Bank_Name"
                    .Properties.ValueMember = "Bank_Name"
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            LD_MsgBox(ex, Me)
        End Try
    End Sub

    Private Sub frmRemisierDetails_HandleCreated_2(sender As Object, e As EventArgs) Handles leHoliday1.HandleCreated
        Dim sSQL As String = ""
        Dim sErrMsg As String = ""
        ' Follows the bank pattern. DisplayMember and ValueMember are both HolidayName, so the
        ' editor stores the holiday's name and not a key.
        leHoliday1.Properties.DataSource = Nothing
        Try
            With leHoliday1
                If .Properties.DataSource Is Nothing Then
                    sSQL = getRemmisierDeails(CCM_UserID, 6, "", sAppSource)
                    .Properties.DataSource = LDdbFuncs.dbGetDataTable(sSQL, CCM_Conn, sOraKey, sOraIV(0), sErrMsg, sAppSource).DefaultView
                    If .Properties.Columns.Count = 0 Then
                        Dim List = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("HolidayName", 30, "Holiday Name"))
                    End If
                    .Properties.DisplayMember = "HolidayName"
                    .Properties.ValueMember = "HolidayName"
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If

            End With

        Catch ex As Exception
            LD_MsgBox(ex, Me)
        End Try
    End Sub


    Private Sub frmRemisierDetails_HandleCreated_3(sender As Object, e As EventArgs) Handles leHoliday2.HandleCreated
        Dim sSQL As String = ""
        Dim sErrMsg As String = ""
        ' Runs the same holiday query as leHoliday1 but binds a separate table, so the two editors
        ' share no data source.
        leHoliday2.Properties.DataSource = Nothing
        Try
            With leHoliday2
                If .Properties.DataSource Is Nothing Then
                    sSQL = getRemmisierDeails(CCM_UserID, 6, "", sAppSource)
                    .Properties.DataSource = LDdbFuncs.dbGetDataTable(sSQL, CCM_Conn, sOraKey, sOraIV(0), sErrMsg, sAppSource).DefaultView
                    If .Properties.Columns.Count = 0 Then

                        Dim List = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("HolidayName", 30, "Holiday Name"))

                    End If
                    .Properties.DisplayMember = "HolidayName"
                    .Properties.ValueMember = "HolidayName"
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            LD_MsgBox(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Handles Validating for both email boxes. Validation is skipped while msCurrent_PassWord is
    ''' blank or the box is blank. An address that fails LD_EmailCheck sets e.Cancel, which keeps
    ''' focus in the box until it is corrected.
    ''' </summary>
    Private Sub ctxtNominee_MobileNo_Email_Validated(sender As Object, e As CancelEventArgs) Handles ctxtRemisierEmailId.Validating, ctxtParentEmailId.Validating
        Try
            If msCurrent_PassWord = "" Then
                Exit Sub
            End If
            If sender.EditValue = "" Then
                Exit Sub
            End If

            Dim lcommon As New LDcommonFunctions()

            If Not lcommon.LD_EmailCheck(sender.EditValue, False) Then
                XtraMessageBox.Show("Invalid EmailID", "Information")
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            LD_MsgBox(ex, Nothing)
            Exit Try
        End Try
    End Sub

    Private Sub common_phone(sender As Object, e As KeyPressEventArgs) Handles ctxtRemisierPhone1.KeyPress, ctxtRemisierPhone2.KeyPress, ctxtRemisierMobileNo.KeyPress, ctxtRemisierPinCode.KeyPress, ctxtParentPhone1.KeyPress, ctxtParentPhone2.KeyPress, ctxtParentMobileNo.KeyPress, ctxtParentPinCode.KeyPress, ctxtbankmicrcode.KeyPress
        Try
            Dim objValidation As New clsValidate.CustomValidationRule
            ' Every handled field is checked against its own edit mask, and the warning names the
            ' field by sender.Reference.Tag. A False result means the typed character is not
            ' accepted, so the keystroke is overwritten below.
            Dim ValidVal As Boolean = objValidation.Validate(sender, e.KeyChar, sender.Properties.Mask.EditMask, "If you continue like this, you will delete the values of the " & sender.Reference.Tag & " Field. Do you want to continue?", False)
            If Not ValidVal Then
                e.KeyChar = ""
            End If

        Catch ex As Exception
            LD_MsgBox(ex, Nothing)
        End Try
    End Sub

End Class

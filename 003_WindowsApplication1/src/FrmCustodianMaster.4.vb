' Runs the custodian master form: Load builds the toolbar from a list of command tags, loads every
' custodian row into a shared table bound to the navigator, and shows the current row's details.
' Toolbar clicks are passed on as events by item name, and navigator clicks refill the details for
' the target row. The lookup editors load their lists when their handles are created, and the firm
' name and postal code fields are checked as focus leaves them. Option Compare Text makes the
' string comparisons below ignore case, so "add", "Add" and "ADD" all match.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class FrmCustodianMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub FrmCustodianMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call LD_DisableCloseButton(Me.Handle)
        Dim ReplicationMessage As String = ""
        Me.Top = 0
        Me.Left = 0
        Try
            Dim alMenuItem As New ArrayList

            With alMenuItem
                .Add("LD_NEW")
                .Add("LD_OPEN")
                .Add("LD_EDIT")
                .Add("LD_CLOSE")
                .Add("LD_SAVE")
                .Add("LD_DELETE")
                .Add("LD_CANCEL")
                .Add("LD_EXIT")
            End With
            ' Each string in the list is a command tag that LD_ToolBar uses to build Bar1 on
            ' brMainMenu; the same names are matched in brMainMenu_ItemClick.
            Call LD_ToolBar(Me, brMainMenu, Bar1, alMenuItem)
            Call LD_EnableChange(Me, False)
            ' This must run before the row check below, because it fills dtcustodianDisplay and
            ' binds the navigator whose Position picks the row.
            Call LD_CustomerAc()
            Call SetFocusControl(CmbFirmName)
            Dim SetFocus As Boolean = CmbFirmName.Focus()
            If dtcustodianDisplay.Rows.Count > 0 Then
                ' Columns 0, 1 and 2 of the current navigator row are passed as strings. Nothing
                ' is filled when the query returns no rows.
                Call FillCusCustodainDetails(dtcustodianDisplay.Rows(dnFillDisplay.Position).Item(0).ToString, dtcustodianDisplay.Rows(dnFillDisplay.Position).Item(1).ToString, dtcustodianDisplay.Rows(dnFillDisplay.Position).Item(2).ToString)
            End If
            ' Clears the WaitForm flag stored under this key once loading is done.
            WaitForm.Instance("xтrmMDIF", Nothing) = False
            Call LD_EnableChange(Me, False)
            ' Items are late bound through Object. Every item except the one tagged LD_SAVE is
            ' enabled, so the form opens able to start an action but not to save.
            For Each o As Object In Me.brMainMenu.Items
                If o.Tag = "LD_SAVE" Then
                    o.Enabled = False
                Else
                    o.Enabled = True
                End If
            Next
            Call LD_DisableCloseButton(Me.Handle)
        Catch ex As Exception
            LogError(ex, Me)
        End Try

    End Sub
    Private Sub FrmCustodianMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Are You Sure To Close", "ESC", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                    Call btnExit_Click()
                End If
            End If
        Catch ex As Exception
            LogError(ex, Me)
        End Try

    End Sub
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Names not listed here raise no event. The events' handlers decide what each command
            ' does.
            Select Case e.Item.Name
                Case "LD_NEW"
                    RaiseEvent NewClicked()
                Case "LD_EDIT"
                    RaiseEvent EditClicked()
                Case "LD_OPEN"
                    RaiseEvent OpenClicked()
                Case "LD_SAVE"
                    RaiseEvent SaveClicked()
                Case "LD_DELETE"
                    RaiseEvent DeleteClicked()
                Case "LD_CANCEL"
                    RaiseEvent CancelClicked()
                Case "LD_CLOSE"
                    RaiseEvent CloseClicked()
                Case "LD_EXIT"
                    RaiseEvent ExitClicked()
            End Select
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub
    Private Sub leexchange_HandleCreated(sender As Object, e As EventArgs) Handles leexchange.HandleCreated
        Dim strDmat As String = ""
        Dim strErrorDmatList As String = ""
        ' Clearing the source first means the check below always passes, so each new handle runs
        ' the exchange query (code 5) again.
        leexchange.Properties.DataSource = Nothing
        Try
            With leexchange
                If .Properties.DataSource Is Nothing Then
                    strDmat = getLDCustodian(LDLoggedInUserId, 5, "", "", "", LDCustodianConn)
                    .Properties.DataSource = GetDataset(strDmat, LDCustodianConn).DefaultView
                    ' Columns are added only when there are none, so a recreated handle doesn't
                    ' get a second exchangetype column.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("exchangetype", 30, "exchangetype"))
                    End If
                    .Properties.DisplayMember = "exchangetype"
                    ' The display and value members are the same field, so the selected value
                    ' equals the shown text.
                    .Properties.ValueMember = "exchangetype"
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub
    Private Sub LD_CustomerAc()
        Try
            Dim strDmat As String = ""
            Dim dtBindData As DataTable
            ' Query code 1 returns the custodian list. It replaces the table shared with Load and
            ' the navigator handler.
            strDmat = getLDCustodian(LDLoggedInUserId, 1, "", "", "", LDCustodianConn)
            dtcustodianDisplay = GetDataset(strDmat, LDCustodianConn)
            dnFillDisplay.DataSource = dtcustodianDisplay.DefaultView
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub
    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try

            ' The target row is worked out from the current Position rather than read back after
            ' the move. Button types not listed leave it unchanged, so the current row is
            ' refilled.
            Dim nIndex As Int32 = dnFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    nIndex = 0
                Case "Last"
                    nIndex = dtcustodianDisplay.Rows.Count - 1
                Case "Next"
                    nIndex = nIndex + 1
                Case "Prev"
                    nIndex = nIndex - 1
            End Select
            ceflag = False
            ' Out-of-range targets are skipped. With 5 rows at Position 4, Next gives 5 and fails
            ' 5 <= 4; Prev at 0 gives -1. ceflag is cleared either way.
            If nIndex >= 0 And nIndex <= dtcustodianDisplay.Rows.Count - 1 Then
                Call FillCusCustodainDetails(dtcustodianDisplay.Rows(nIndex).Item(0).ToString, dtcustodianDisplay.Rows(nIndex).Item(1).ToString, dtcustodianDisplay.Rows(nIndex).Item(2).ToString)
            End If
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub
    Private Sub ctxtpincode_Leave(sender As Object, e As EventArgs) Handles ctxtpincode.Leave
        If Not Me.IsExiting Then
            ' Only checked while adding or editing and when the form isn't closing. The two tests
            ' are separate, so text that fails both shows two messages. Only the length test
            ' returns focus, for example for "1234".
            If strAction = "Add" Or strAction = "Edit" Then
                If isAlphaNumeric(ctxtpincode.Text) Then
                    Dim dlgResult As DialogResult = XtraMessageBox.Show("Wrong Postal Code Format", "Errors - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                If ctxtpincode.Text.Length < 6 Then
                    Dim dlgResult1 As DialogResult = XtraMessageBox.Show("Wrong Postal Code Format", "Errors - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Dim SetFocus As Boolean = ctxtpincode.Focus
                End If
            End If
        End If
    End Sub
    Private Sub CmbFirmName_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbFirmName.KeyDown
        If e.KeyCode = Keys.Space Then
            CmbFirmName.ShowPopup()
        End If
    End Sub
    Private Sub CmbFirmName_Validating(sender As Object, e As CancelEventArgs) Handles CmbFirmName.Validating
        ' Setting Cancel keeps focus in the field while it is empty, unless the last action was
        ' cancel, so a cancel can still move focus away.
        If CmbFirmName.Text = "" And strLastAction <> "cancel" Then
            cToolTip.ShowToolTip(CmbFirmName, "Custodian Code Can't be empty", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub
    Private Sub lecountry_HandleCreated(sender As Object, e As EventArgs) Handles lecountry.HandleCreated
        Dim ReplicationMessage As String = ""
        Dim strExcepion As String = ""
        Try
            ' Unlike the exchange lookup, this source is kept, so the country list (code 2) loads
            ' only on the first handle creation and the column is added once.
            If sender.Properties.DataSource Is Nothing Then
                strExcepion = getLDStatecitycountry(LDLoggedInUserId, 2, LDCustodianConn)
                With sender
                    ' The list is read through GetDatasetFromServer using the server name, the
                    ' database name and the first branch code.
                    .Properties.DataSource = GetDatasetFromServer(strExcepion, LDServerName, LDDatabaseName, LDBranchCodes(0), ReplicationMessage, LDCustodianConn).DefaultView
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The drop-down never opens and the text editor is hidden. Space is set as the
                    ' close-up key, and the display and value members are both the company field.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("company", 20, "Dmat"))
                    .Properties.DisplayMember = "company"
                    .Properties.ValueMember = "company"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub
End Class

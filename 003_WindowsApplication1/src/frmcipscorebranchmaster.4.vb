' Manages a master list of branch score settings: the grid and navigator show saved rows, and a
' toolbar save sends the edited values to a stored procedure. mDataTable holds the grid rows, and
' each way of picking a row (navigator button, grid click, focus change, key press) passes that
' row's first two columns to displaydata. mToolbarsave holds the current mode; while it is "A" or
' "E", grid focus changes leave the entry controls alone. The age lookup loads its choices from a
' SQL query the first time its handle is created.
Option Compare Text

Imports TORVEDOR
Imports System.IO
Imports CCMService.Entity
Imports DevExpress.XtraEditors


Partial Public Class frmcipscorebranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "FILE LEVEL DECLARATION"
    Dim mToolBar As LDToolBar
    Dim mLDconnection As LDconnection
    ''' <summary>
    ''' Row source for navigation; columns 0 and 1 of a row are the pair of values displaydata
    ''' receives.
    ''' </summary>
    Dim mDataTable As DataTable
    Dim mLDcommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' Current toolbar mode, sent to the procedure on save; "A" and "E" block row display, and No
    ''' or Cancel reset it to clscommon_user_options(8).
    ''' </summary>
    Dim mToolbarsave As String
    Dim mClsCompanySpecificMaster As clsCompanySpecificMaster
#End Region


    ''' <summary>
    ''' A Yes answer saves, No returns to editing with the values kept, and Cancel discards the edit
    ''' and reloads the grid.
    ''' </summary>
    Private Sub frmcipscorebranchmaster_ToolBarClick() Handles Me.ToolBarClick
        Select Case XtraMessageBox.Show(Nothing, Nothing & Text, MessageBoxButtons.YesNoCancel)
            Case DialogResult.Yes
                WaitForm.Instance.Visible = True
                ' Values are positional, so their order must match the procedure's parameters:
                ' session, mode, age, branch type, the blank flag, flags 0 to 6, and destination
                ' branch type. With only chkscore0 ticked, the eight flags are N, Y, N, N, N, N,
                ' N, N.
                Dim lCollection As ArrayList
                lCollection = New ArrayList
                With lCollection
                    lCollection.Add(k_SessionId)
                    lCollection.Add(mToolbarsave)
                    lCollection.Add(leage.EditValue.ToString.Trim)
                    lCollection.Add(lebranchtype.EditValue.ToString.Trim)
                    lCollection.Add(IIf(chkscoreblank.Checked = True, "Y", "N"))
                    lCollection.Add(IIf(chkscore0.Checked = True, "Y", "N"))
                    lCollection.Add(IIf(chkscore1.Checked = True, "Y", "N"))
                    lCollection.Add(IIf(chkscore2.Checked = True, "Y", "N"))
                    lCollection.Add(IIf(chkscore3.Checked = True, "Y", "N"))
                    lCollection.Add(IIf(chkscore4.Checked = True, "Y", "N"))
                    lCollection.Add(IIf(chkscore5.Checked = True, "Y", "N"))
                    lCollection.Add(IIf(chkscore6.Checked = True, "Y", "N"))
                    lCollection.Add(leDestBranchType.EditValue.ToString.Trim)
                End With
                WaitForm.Instance.Visible = False

                Dim lsucess As String
                lsucess = mLDconnection.LDExecProcedure("new_cipscorebranchmaster", _
                                       lCollection, k_SessionId, k_no, CLsupport_surpport(0), 1)
                Dim larray() As String
                ' The result is split on clssettings_string(4), and only the first piece is used
                ' for a failure message.
                larray = Split(lsucess, clssettings_string(4), , CompareMethod.Text)

                ' The first two characters of the result are a status code. When they differ from
                ' clscommon_string(36), the first piece is shown without those two characters;
                ' otherwise the whole rest of the result is shown.
                If lsucess.Substring(0, 2) <> clscommon_string(36) Then
                    Dim result As DialogResult = XtraMessageBox.Show(larray(0).Substring(2), _
                                                     Nothing & Text, MessageBoxButtons.OK)
                Else
                    Dim result As DialogResult = XtraMessageBox.Show(lsucess.Substring(2), _
                                                  Nothing & Text, MessageBoxButtons.OK)
                    ' After a successful save, the grid is refilled and rebound, the toolbar goes
                    ' to view mode "V", editing is locked and navigation is turned back on.
                    fillgrid()
                    displaydata()
                    mToolBar.LD_EnableDisableToolBar(brMainMenu, "V")
                    mLDcommonFunctions.LD_EnableChange(Me, False)
                    DNFillDisplay.Enabled = True
                End If

            Case DialogResult.No
                mLDcommonFunctions.LD_EnableChange(Me, True)
                mToolbarsave = clscommon_user_options(8)

            Case DialogResult.Cancel
                mToolbarsave = clscommon_user_options(8)
                ' Cancel clears and locks the controls, then shows every toolbar item except those
                ' tagged "V".
                mLDcommonFunctions.LD_ClearControls(Me)

                mLDcommonFunctions.LD_EnableChange(Me, False)

                For Each mItem In brMainMenu.Items
                    If mItem.Tag = "V" Then
                        mItem.Visible = False
                    Else
                        mItem.Visible = True
                    End If
                Next mItem
                fillgrid()
                ' Displays the grid's focused row again, or row 0 when no row has focus, then
                ' rebinds the grid.
                If mDataTable.Rows.Count > 0 Then
                    Dim lFocus As Integer
                    lFocus = GrVwMain.GetFocusedDataSourceRowIndex()
                    If lFocus >= 0 Then
                        DNFillDisplay.Position = GrVwMain.GetFocusedDataSourceRowIndex()
                        displaydata(mDataTable.Rows(lFocus).Item(0).ToString, mDataTable.Rows(lFocus).Item(1).ToString)
                    Else
                        DNFillDisplay.Position = 0
                        displaydata(mDataTable.Rows(0).Item(0).ToString, mDataTable.Rows(0).Item(1).ToString)
                    End If
                    displaydata()
                End If
                DNFillDisplay.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' The target row is worked out from the navigator's current position: First gives 0, Last
    ''' gives Count - 1, Next and NextPage add 1, Prev and PrevPage subtract 1, and any other button
    ''' keeps the position.
    ''' </summary>
    Private Sub frmcipscorebranchmaster_ToolBarNavigate_CLICK(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try

            Dim lGridPosition As Integer
            lGridPosition = DNFillDisplay.Position

            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lGridPosition = 0
                Case "Last"
                    lGridPosition = mDataTable.Rows.Count - 1
                Case "NextPage", "Next"
                    lGridPosition = lGridPosition + 1
                Case "PrevPage", "Prev"
                    lGridPosition = lGridPosition - 1
            End Select
            ' The bounds check stops moves past either end: Prev at position 0 gives -1, and Last
            ' on an empty table gives -1, so nothing is shown or audited.
            If lGridPosition >= 0 And lGridPosition <= mDataTable.Rows.Count - 1 Then
                displaydata(mDataTable.Rows(lGridPosition).Item(0).ToString, mDataTable.Rows(lGridPosition).Item(1).ToString)
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, MenuCaptions.mnuCIPScoreBranchMaster)
            End If

        Catch ex As Exception
            ShowSuccessMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to the table's default view and makes it read-only.
    ''' </summary>
    Private Sub displaydata()
        GrConMain.DataSource = mDataTable.DefaultView
        GrVwMain.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' On a click, the navigator position is moved to the focused row and that row is displayed; a
    ''' negative index means no data row has focus.
    ''' </summary>
    Private Sub GrConMain_Click(sender As Object, e As EventArgs) Handles GrConMain.Click
        Dim mFocus As Integer = GrVwMain.GetFocusedDataSourceRowIndex()

        If mFocus >= 0 Then
            DNFillDisplay.Position = GrVwMain.GetFocusedDataSourceRowIndex()
            displaydata(mDataTable.Rows(mFocus).Item(0).ToString, mDataTable.Rows(mFocus).Item(1).ToString)
        End If
    End Sub

    Private Sub GrVwMain_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GrVwMain.FocusedRowChanged
        Dim mFocus As Integer = GrVwMain.GetFocusedDataSourceRowIndex()
        ' A negative index means no data row has focus, so nothing is shown; nor is a row shown
        ' over the values of an add or edit.
        If mFocus < 0 Or mToolbarsave = "A" Or mToolbarsave = "E" Then
        Else
            DNFillDisplay.Position = mFocus
            displaydata(mDataTable.Rows(mFocus).Item(0).ToString, mDataTable.Rows(mFocus).Item(1).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the focus change, with the same mode check, but inside a Try so that an
    ''' error shows a message instead of escaping.
    ''' </summary>
    Private Sub GrConMain_KeyDown(sender As Object, e As KeyEventArgs) Handles GrConMain.KeyDown
        Try
            If mToolbarsave = "A" Or mToolbarsave = "E" Then
            Else
                Dim mFocus As Integer
                mFocus = GrVwMain.GetFocusedDataSourceRowIndex()
                If mFocus < 0 Then
                Else
                    displaydata(mDataTable.Rows(mFocus).Item(0).ToString, mDataTable.Rows(mFocus).Item(1).ToString)
                    DNFillDisplay.Position = mFocus
                End If
            End If
        Catch ex As Exception
            ShowSuccessMessage(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' The list is filled only while it has no data source, so a handle created again does not add
    ''' the columns a second time.
    ''' </summary>
    Private Sub leage_HandleCreated(sender As Object, e As EventArgs) Handles leage.HandleCreated
        Dim strimage As String = ""
        Dim strsql As String = ""

        Try
            If sender.Properties.DataSource Is Nothing Then
                ' getCipscorebranchmaster with argument 4 builds the query text, which
                ' LDExecSqlQuery then runs.
                strimage = mClsCompanySpecificMaster.getCipscorebranchmaster(k_Company, 4, "", "", k_ClientSpecificMaster)
                With sender
                    .Properties.DataSource = LDExecSqlQuery(strimage, k_SessionId, k_no, CLsupport_surpport(0), strsql, k_ClientSpecificMaster).DefaultView
                    .Properties.EditValue = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.Shortcuts = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' Two columns are set up: CLsupport_surpport(20) is the text shown, and
                    ' CLselite_Client_Specific_Master(3) is the value stored, kept hidden.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CLsupport_surpport(20), 20, LDcaption(377)))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CLselite_Client_Specific_Master(3), 10, CLSapply_user_group_rights(0)))
                    .Properties.DisplayMember = CLsupport_surpport(20)
                    .Properties.ValueMember = CLselite_Client_Specific_Master(3)
                    .Properties.Columns(CLselite_Client_Specific_Master(3)).Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ShowSuccessMessage(ex, Me)
        End Try

    End Sub

End Class

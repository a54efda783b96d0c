' Routes the form's toolbar clicks to form events and handles the refresh, find, delete, edit,
' close and back actions for the account category records. Each toolbar click raises a matching
' event, and the handlers below react to it by changing the shared mode flag lcEnableDisableFlg,
' which toolbar items are enabled, and whether the controls can be edited. Delete and Back reload
' dtCategoryMasterDisp and then show its first row. Option Compare Text makes every string "=" and
' "<>" here ignore case, including the toolbar item name checks and the "OK" result test.
Option Compare Text

Partial Public Class frmAccCategoryMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The clicked item's name picks one event to raise, so each action lives in its own handler.
    ''' Because of Option Compare Text, a name such as "MHSAVE" still matches.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "mhAdd" Then
                RaiseEvent AddClicked()
            ElseIf e.Item.Name = "mhSave" Then
                RaiseEvent SaveClicked()
            ElseIf e.Item.Name = "mhRefresh" Then
                RaiseEvent RefreshClicked()
            ElseIf e.Item.Name = "mhFind" Then
                RaiseEvent FindClicked()
            ElseIf e.Item.Name = "mhEdit" Then
                RaiseEvent EditClicked()
            ElseIf e.Item.Name = "mhBack" Then
                RaiseEvent BackClicked()
            ElseIf e.Item.Name = "mhClose" Then
                RaiseEvent CloseClicked()
            ElseIf e.Item.Name = "mhPrint" Then
                RaiseEvent PrintClicked()
            ElseIf e.Item.Name = "mhDelete" Then
                RaiseEvent DeleteClicked()
            End If

        Catch ex As Exception
            Dim lineNumber As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "line (\d+)", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) Then

                ' A match found at index 0 is skipped, so lineNumber is only set when the text
                ' "line N" appears after the start of the trace.
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line (\d+)", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    lineNumber = CInt(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line (\d+)", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value)
                End If
            End If

            ' GetCurrentMethod runs inside this catch block, so the message names this handler
            ' method rather than the form.
            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Exception :" + ex.Message + vbCrLf + "Error Occured In Form " + Reflection.MethodBase.GetCurrentMethod().Name + " At Line :" + CStr(lineNumber), "Account Category Master Error")
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Resets the form to browse state. The editing controls stay enabled, and every toolbar item
    ''' is turned off except the browse set, minus Find and Edit.
    ''' </summary>
    Private Sub mhRefresh_Click() Handles Me.RefreshClicked
        Dim lcQuery As String = ""
        Dim lcModuleCode, lcModuleDesc As String
        Dim obj As Object
        Try

            lcModuleCode = "PMS3033"
            lcModuleDesc = "Account Category Master"
            ' Refresh is checked against module code PMS3033. Delete and Edit both use PMS3034.
            If Not CheckPermission(lcModuleCode, lcModuleDesc) Then
                Exit Sub
            End If

            LD_ClearControls(Me)
            lcEnableDisableFlg = ActionMode.View

            LD_EnableChange(Me, True)
            LD_EnableDisableToolBar(brMainMenu, Menu_BrowOnly)

            ' The loop runs after LD_EnableDisableToolBar, so Find and Edit stay disabled whatever
            ' that call set. The obj.Name and obj.Enabled calls are late bound on Object.
            For Each obj In brMainMenu.Items
                If obj.Name = "mhFind" Or obj.Name = "mhEdit" Then
                    obj.Enabled = False
                End If
            Next

        Catch ex As Exception
            ' Uses the same stack-trace line extraction as the toolbar handler above.
            Dim lineNumber As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "line (\d+)", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) Then

                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line (\d+)", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    lineNumber = CInt(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line (\d+)", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value)
                End If
            End If

            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Exception :" + ex.Message + vbCrLf + "Error Occured In Form " + Reflection.MethodBase.GetCurrentMethod().Name + " At Line :" + CStr(lineNumber), "Account Category Master Error")
        Finally

        End Try
    End Sub

    Private Sub mhFind_Click() Handles Me.FindClicked
        ' The Using block disposes the browse dialog on every exit, including the early Exit Sub
        ' when nothing is picked.
        Using lcBrowFrm As New FrmCommonBrowse
        Dim lcSqlStr, lcRetSring As String
        Dim lcDialogResult As DialogResult

        lcSqlStr = getAccCategoryMaster(pcModuleCode, 1, , pcModuleDesc)
        With lcBrowFrm
            .pcBrowFormCap = "A/c Category Browse"
            .pcColWidth = "120,120,120,120"
            .pcBrowQuery = lcSqlStr
            .pcBrowseInputString = "Category_code,Category_Desc,IR_Period,NIR_Period"
        End With

        lcDialogResult = lcBrowFrm.ShowDialog(Me)
        ' An empty return string means the user closed the browse without choosing a row, so the
        ' display is left unchanged.
        If lcBrowFrm.pcBrowRetString = String.Empty Then
            Exit Sub
        End If
        lcRetSring = lcBrowFrm.pcBrowRetString
        FillLabels(lcRetSring)
        ' The same row index from the browse is applied to both the navigator and the grid, which
        ' keeps them pointing at the same record.
        DNFillDisplay.Position = lcBrowFrm.pnNetPosition
        grVwAccCategoryMast.FocusedRowHandle = lcBrowFrm.pnNetPosition
        End Using

    End Sub

    ''' <summary>
    ''' Deletes the displayed category through the stored procedure after a permission check and a
    ''' Yes/No confirmation. On success it reloads the list and shows the first remaining row, or
    ''' clears the grid if none remain.
    ''' </summary>
    Private Sub mhDelete_Click() Handles Me.DeleteClicked
        Dim lcModuleCode, lcModuleDesc As String

        lcModuleCode = "PMS3034"
        lcModuleDesc = "Account Category Master"
        If Not CheckPermission(lcModuleCode, lcModuleDesc) Then
            Exit Sub
        End If


        ' With no loaded rows there is nothing to delete, so the method stops before asking for
        ' confirmation.
        If dtCategoryMasterDisp.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No Details Available to Update !", "Info " + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Delete Record !", "Info " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            lcEnableDisableFlg = ActionMode.Delete
            Dim lcQuestion As New Collections.ArrayList
            Dim lcEffectivedate As Date
            WaitForm.Instance.WaitLabel = "Delete In Progress..."
            WaitForm.Instance.Show(Me)
            ' Ten positional arguments for the procedure, in this order: "D", the quoted mode,
            ' code, description, risk level, the two review periods, effective date, and the two
            ' document-required flags. Text values pass through ToQuotedSqlLiteral, so they arrive
            ' already quoted.
            lcQuestion.Add("D")
            lcQuestion.Add("'" + lcEnableDisableFlg + "'")
            lcQuestion.Add(ToQuotedSqlLiteral(ctxtCategoryCode.Text.Trim))
            lcQuestion.Add(ToQuotedSqlLiteral(ctxtCategoryDesc.Text.Trim))
            lcQuestion.Add(ToQuotedSqlLiteral(ctxtRiskLevel.Text.Trim))
            lcQuestion.Add(ToQuotedSqlLiteral(ctxtIndReviewPeriod.Text.Trim))
            lcQuestion.Add(ToQuotedSqlLiteral(ctxtNonIndReviewPeriod.Text.Trim))
            lcEffectivedate = dtxtEffectivedate.DateTime
            ' This uses the invariant culture's month abbreviation. For example, 5 March 2024
            ' becomes '05-Mar-2024' under any culture.
            lcQuestion.Add("'" + lcEffectivedate.ToString("dd-MMM-yyyy", Globalization.CultureInfo.InvariantCulture) + "'")
            lcQuestion.Add(ToQuotedSqlLiteral(ccboIndDocRequired.Text.Trim))
            lcQuestion.Add(ToQuotedSqlLiteral(ccboNonIndDocRequired.Text.Trim))
            WaitForm.Instance.WaitLabel = Nothing
            WaitForm.Instance.Hide()

            Dim lcResult As String = PopulateData("select_AccCategoryMaster_sp", lcQuestion, pcConStr, pcDatabaseName, pcDatabaseType(0), 1)
            ' The result is "##"-separated. On failure, the first segment minus its two-character
            ' prefix is shown to the user. For example, "ERIn use##x" shows "In use".
            Dim lcResultArray() As String = Split(lcResult, "##")

            ' Any result that does not begin with "OK", in any letter case, counts as a failure.
            ' The form is then left unchanged in Delete mode.
            If lcResult.Substring(0, 2) <> "OK" Then
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(lcResultArray(0).Substring(2), "Info " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            lcQuestion.Clear()
            fnLoadAccCategoryMaster()

            If lcEnableDisableFlg = ActionMode.Delete Then

                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Record Deleted !!", "Info " + Me.Text, MessageBoxButtons.OK)
            End If
            LD_EnableDisableToolBar(brMainMenu, "mhRefresh")

            LD_ClearControls(Me)
            LD_EnableChange(Me, False)

            ' After the reload, the first remaining row's first column is passed to FillLabels. If
            ' no rows are left, the grid is unbound.
            If dtCategoryMasterDisp.Rows.Count <> 0 Then
                FillLabels(dtCategoryMasterDisp.Rows(0).Item(0).ToString)
                fnFillDisplayArea()
                DNFillDisplay.Enabled = True
            Else
                grConAccCategoryMast.DataSource = Nothing
            End If

        End If

    End Sub

    ''' <summary>
    ''' Edit mode needs at least one loaded row. Only Save is left usable on the toolbar, and Find
    ''' and Edit are then forced off.
    ''' </summary>
    Private Sub mhUpdate_Click() Handles Me.EditClicked
        Dim lcModuleCode, lcModuleDesc As String

        lcModuleCode = "PMS3034"
        lcModuleDesc = "Account Category Master"
        If Not CheckPermission(lcModuleCode, lcModuleDesc) Then
            Exit Sub
        End If

        If dtCategoryMasterDisp.Rows.Count > 0 Then
            lcEnableDisableFlg = ActionMode.Update
            LD_EnableChange(Me, True)
            LD_EnableDisableToolBar(brMainMenu, "mhSave")
            For Each obj In brMainMenu.Items
                If obj.Name = "mhFind" Or obj.Name = "mhEdit" Then
                    obj.Enabled = False
                End If
            Next

            ' The category code is locked during an update, and the navigator is disabled so the
            ' record being edited cannot change under the user.
            ctxtCategoryCode.Enabled = False
            DNFillDisplay.Enabled = False
        Else
            Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No Details Available to Update !", "Info " + Me.Text, MessageBoxButtons.OK)
        End If

    End Sub

    ''' <summary>
    ''' On confirmation, sets mhExitClicked, re-enables the main menu entries, and records an Exit
    ''' audit action. Only after that does it dispose and close the form.
    ''' </summary>
    Private Sub mhClose_Click() Handles Me.CloseClicked
        If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure to Exit ?", "Info " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mhExitClicked = True

            ' Turns these main menu items back on so they are usable again once this form closes.
            frmMenu.mnucompparameter.Enabled = True
            frmMenu.mnCompany.Enabled = True
            frmMenu.mnumandatory.Enabled = True
            frmMenu.mnuResetDisplay.Enabled = True
            frmMenu.menuMasterSpecific.Enabled = True
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuAccCategoryMaster)
            GC.Collect()
            GC.SuppressFinalize(Me)
            Dispose(True)
            Close()
        End If

    End Sub

    ''' <summary>
    ''' On confirmation, drops any edit in progress and returns to view mode. It then reloads the
    ''' categories and shows the first one.
    ''' </summary>
    Private Sub mhBack_Click() Handles Me.BackClicked
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Delete Record!", "Info " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            lcEnableDisableFlg = ActionMode.View
            LD_ClearControls(Me)
            LD_EnableChange(Me, False)
            ' Every toolbar item is enabled except Refresh.
            For Each obj In brMainMenu.Items

                If obj.Name = "mhRefresh" Then
                    obj.Enabled = False
                Else
                    obj.Enabled = True
                End If

            Next
            fnLoadAccCategoryMaster()

            ' The navigator and labels are only filled when the reload returned rows. Otherwise
            ' the controls stay cleared.
            If dtCategoryMasterDisp.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                FillLabels(dtCategoryMasterDisp.Rows(0).Item(0).ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Wraps a value in single quotes and doubles any quotes inside it, so "it's" becomes 'it''s'.
    ''' A Nothing value becomes ''.
    ''' </summary>
    Private Shared Function ToQuotedSqlLiteral(ByVal value As String) As String
        Return "'" + If(value, String.Empty).Replace("'", "''") + "'"
    End Function


End Class

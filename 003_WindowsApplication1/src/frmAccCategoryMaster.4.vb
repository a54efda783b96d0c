' Drives the account category master screen: saving a category, finding one through a search
' dialog, moving between records, and filling the two document-required combo boxes. Records live
' in gDtsGrid, whose first column holds the category code that every path passes to FillFindClick
' to load the form fields. The navigator position and the grid's focused row are kept in step, so
' moving by either one loads the same record. lcFindClick holds the current mode; the save prompt
' and the key handlers read it and set it.
Option Compare Text
Imports Oracle.ManagedDataAccess.Client
Partial Public Class frmAccCategoryMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private gobjCall As LDToolBar
    Private gobjCon As LDconnection
    ''' <summary>
    ''' Rows shown in the grid; indexes into it come from GetFocusedDataSourceRowIndex, and column 0
    ''' is the code used to load a record.
    ''' </summary>
    Private gDtsGrid As DataTable
    Private glsCommon As LDcommonFunctions
    ''' <summary>
    ''' Mode string sent with the save and compared with STR_True and EDIT to decide whether keys
    ''' navigate or only cancel.
    ''' </summary>
    Private lcFindClick As String
    Private Event ClickCancel As CancelClickHandler
    Private gclsCompanySpecificMaster As TORVEDOR.clsCompanySpecificMaster

    ''' <summary>
    ''' A Yes answer inserts the record, No returns to editing, and Cancel discards the edits and
    ''' reloads the current record.
    ''' </summary>
    Private Sub ToolBar_ClickSave() Handles Me.ClickSave
        Dim lnChoose As String
        lnChoose = DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.ResourceUI.SaveMsg, My.Resources.ResourceUI.MessageMsg + Text, MessageBoxButtons.YesNoCancel)
        If lnChoose = DialogResult.Yes Then
            WaitForm.Instance.Visible = True
            Dim myArrayList As New ArrayList
            ' Each parameter is a resource prefix joined to its value; the second one passes the
            ' current mode along with the fields.
            myArrayList.Add(My.Resources.ResourceCommon.spLDtransactioncontrol)
            myArrayList.Add(My.Resources.ResourceCommon.spnFindClick & lcFindClick)
            myArrayList.Add(My.Resources.Resource.CATEGORYCODE + ctxtCategoryCode.Text.Trim())
            myArrayList.Add(My.Resources.Resource.CATEGORY_DESCRIPTION + ctxtCategoryDesc.Text.Trim())
            myArrayList.Add(My.Resources.Resource.RISKLEVEL + ctxtRiskLevel.Text.Trim())
            myArrayList.Add(My.Resources.Resource.INDUCTIONREVIEWPERIOD + ctxtIndReviewPeriod.Text.Trim())
            myArrayList.Add(My.Resources.Resource.NONINDUCTIONREVIEWPERIOD + ctxtNonIndReviewPeriod.Text.Trim())
            ' The date is sent as text in the SQL date format taken from resources.
            myArrayList.Add(My.Resources.Resource.EFFECTIVEDATE + dtxtEffectivedate.DateTime.ToString(My.Resources.ResourceCommon.DATE_FORMAT_SQL))
            myArrayList.Add(My.Resources.Resource.INDUCTIONDOCUMENTSREQUIRED + ccboIndDocRequired.Text)
            myArrayList.Add(My.Resources.Resource.NON_INDUCTIONDOCUMENTSREQUIRED + ccboNonIndDocRequired.Text)
            WaitForm.Instance.Visible = False
            Dim lsresult As String
            lsresult = LD_InsertData(My.Resources.Resource.ACCOUNTCATEGORYMST, myArrayList, lcSQLStatement, gnBIZ_RULE_CONTROL, gERRSEQ_HEAD_VALUE(0), 1)
            ' The result begins with a two-character status code; the message text follows it.
            Dim arrResult As String() = Split(lsresult, My.Resources.ResourceCommon.SPLIT_CHARACTER)
            ' Any status other than OK_LOWCASE is an error, shown from the first split segment
            ' with its status code removed.
            If lsresult.Substring(0, 2) <> My.Resources.ResourceCommon.OK_LOWCASE Then
                Dim dr As DialogResult
                dr = DevExpress.XtraEditors.XtraMessageBox.Show(arrResult(0).Substring(2), My.Resources.ResourceUI.MessageMsg + Text, MessageBoxButtons.OK)
            Else
                Dim dr As DialogResult
                dr = DevExpress.XtraEditors.XtraMessageBox.Show(lsresult.Substring(2), My.Resources.ResourceUI.MessageMsg + Text, MessageBoxButtons.OK)
                ' After a successful save the display is reloaded, the saved code is loaded again,
                ' the grid is rebound, and the controls are locked.
                myArrayList.Clear()
                Display()
                FillFindClick(ctxtCategoryCode.Text)
                FillGridconRecord()
                gobjCall.LD_EnableDisableToolBar(brMainMenu, My.Resources.ResourceCommon.SAVE)
                glsCommon.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True
            End If
        ElseIf lnChoose = DialogResult.No Then
            ' Editing continues; the code field stays editable only when the mode equals STR_True,
            ' and the mode then becomes lcnEdit.
            glsCommon.LD_EnableChange(Me, True)
            ctxtCategoryCode.Enabled = IIf(lcFindClick = My.Resources.ResourceCommon.STR_True, True, False)
            lcFindClick = My.Resources.Resource.lcnEdit
        ElseIf lnChoose = DialogResult.Cancel Then
            ' The edits are discarded and the controls locked, and every menu item except Save is
            ' enabled.
            lcFindClick = My.Resources.Resource.lcnEdit
            glsCommon.LD_ClearControls(Me)
            glsCommon.LD_EnableChange(Me, False)
            Dim lmenu As Object
            For Each lmenu In brMainMenu.Items
                If lmenu.Caption = My.Resources.ResourceCommon.SAVE Then
                    lmenu.Enabled = False
                Else
                    lmenu.Enabled = True
                End If
            Next
            Display()
            ' The row count check guarantees that row 0 exists for the fallback when no grid row
            ' has focus.
            If gDtsGrid.Rows.Count > 0 Then
                Dim lnRownumber As Integer = grVwAccCategoryMast.GetFocusedDataSourceRowIndex()
                If lnRownumber >= 0 Then
                    DNFillDisplay.Position = grVwAccCategoryMast.GetFocusedDataSourceRowIndex()
                    FillFindClick(gDtsGrid.Rows(lnRownumber).Item(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    FillFindClick(gDtsGrid.Rows(0).Item(0).ToString)
                End If
                FillGridconRecord()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub
    Private Sub Toolbar_ClickSearch() Handles Me.ClickSearch
        ' Search goes to the shared grid search routine for this grid view.
        LD_GridviewCommonSearch(grVwAccCategoryMast, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    Private Sub ToolBar_ClickFind() Handles Me.ClickFind
        Try

            ' Find needs a category code; an empty code shows a message instead.
            If ctxtCategoryCode.Text.Trim() <> "" Then
                Dim lsSqlquery As New frmCommonSearch
                lcFindClick = My.Resources.ResourceCommon.spnFind
                ' Query mode 1 returns the SQL that the search dialog runs.
                Dim lsSqlText As String = gclsCompanySpecificMaster.getAccCategoryMaster(lcSQLServer, 1, "", lcSQLFlavour)
                Dim lsSql() As String
                ' Only for Oracle: the query text goes through DecryptSql, and the part before the
                ' first split character is kept.
                If lcSQLFlavour = lcOracle Then
                    lsSqlText = CCMService.Common.CommonCryptoEngine.DecryptSql(lsSqlText, clsCommonCryptoEngine.CCMEnterprisePassphrase)
                    lsSql = Split(lsSqlText, lcSQLQrysplitcharacter)
                    lsSqlText = lsSql(0)
                End If
                With lsSqlquery
                    ' The shared return value is reset before the dialog opens so that an earlier
                    ' value is not used.
                    pcSearchRetNo = ""
                    .Text = My.Resources.Resource.CATEGORYSEARCH
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = My.Resources.Resource.CATEGORYDISPLAYFIELDS
                    .SearchSQL = lsSqlText
                    .ctxtSreachText.Text.ToUpper()
                    .ShowDialog()
                    ' An empty result list means the dialog closed without a selection, so nothing
                    ' is loaded.
                    If .ResultList.Trim() = "" Then Exit Sub
                    ' The return string is comma-separated, and its first field is the category
                    ' code.
                    Dim oArray As String() = Split(lsSqlquery.pcSearchRetString, lcComma)
                    FillFindClick(oArray(0).ToString)
                    ' The position from the dialog sets both the navigator and the grid focus.
                    DNFillDisplay.Position = lsSqlquery.pnNetPosition
                    grVwAccCategoryMast.FocusedRowHandle = lsSqlquery.pnNetPosition
                End With
            Else
                Dim dr As DialogResult
                dr = DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.ResourceCommon.EPSCATFINDMSG, My.Resources.ResourceUI.MessageMsg + Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            ' The target row starts at the current position, so a button type not listed here
            ' reloads the current row. For example, with 5 rows at position 4, Next gives 5, which
            ' fails the bounds check, and nothing loads.
            Dim lnrow As Integer = DNFillDisplay.Position()
            Select Case e.Button.ButtonType.ToString
                Case My.Resources.Resource.FIRST
                    lnrow = 0
                Case My.Resources.Resource.LAST
                    lnrow = gDtsGrid.Rows.Count - 1
                Case My.Resources.Resource.NEXT
                    lnrow = lnrow + 1
                Case My.Resources.Resource.PREVIOUS
                    lnrow = lnrow - 1
            End Select
            If lnrow >= 0 And lnrow <= gDtsGrid.Rows.Count - 1 Then
                FillFindClick(gDtsGrid.Rows(lnrow).Item(0).ToString)
                ' A navigation is audited only when a row was actually loaded.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, CommonEntity.Instance.SubMenuID.mnuAccCategoryMaster)
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    Private Sub FillGridconRecord()
        ' Binding to DefaultView makes the grid follow the table's view, and editing is turned off
        ' so the grid stays read-only.
        grConAccCategoryMast.DataSource = gDtsGrid.DefaultView
        grVwAccCategoryMast.OptionsBehavior.Editable = False
    End Sub
    Private Sub grVwAccCategoryMast_Click(sender As Object, e As EventArgs) Handles grConAccCategoryMast.Click
        Dim lnRownumber As Integer = Me.grVwAccCategoryMast.GetFocusedDataSourceRowIndex
        ' A negative index means no data row has focus, and the click is ignored.
        If lnRownumber >= 0 Then
            DNFillDisplay.Position = grVwAccCategoryMast.GetFocusedDataSourceRowIndex()
            FillFindClick(gDtsGrid.Rows(lnRownumber).Item(0).ToString)
        End If
    End Sub


    ''' <summary>
    ''' Keeps the navigator position and the form fields in step with the grid focus.
    ''' </summary>
    Private Sub grVwAccCategoryMast_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwAccCategoryMast.FocusedRowChanged
        Dim lnRownumber As Integer = Me.grVwAccCategoryMast.GetFocusedDataSourceRowIndex
        If lnRownumber >= 0 Then
            DNFillDisplay.Position = lnRownumber
            FillFindClick(gDtsGrid.Rows(lnRownumber).Item(0).ToString)
        End If
    End Sub


    Private Sub frmAccCategoryMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' In the STR_True or EDIT modes only Escape acts, by raising ClickCancel; in other
            ' modes P and N press the navigator's Prev and Next buttons.
            If lcFindClick = My.Resources.ResourceCommon.STR_True Or lcFindClick = My.Resources.Resource.EDIT Then
                Select Case e.KeyCode
                    Case Keys.Escape
                        RaiseEvent ClickCancel()
                End Select
                Exit Sub
            Else
                If e.KeyCode = Keys.P Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
    Private Sub grConAccCategoryMast_KeyDown(sender As Object, e As KeyEventArgs) Handles grConAccCategoryMast.KeyDown
        Try
            ' Grid keys do nothing in the editing modes, so moving around cannot overwrite the
            ' fields being edited.
            If lcFindClick = My.Resources.ResourceCommon.STR_True Or lcFindClick = My.Resources.Resource.EDIT Then
                Exit Sub
            End If
            Dim lnRownumber As Integer = grVwAccCategoryMast.GetFocusedDataSourceRowIndex
            If lnRownumber < 0 Then Exit Sub
            FillFindClick(gDtsGrid.Rows(lnRownumber).Item(0).ToString)
            DNFillDisplay.Position = lnRownumber
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Both combo boxes share this handler, and sender is whichever box is being created; its items
    ''' are cleared first so a recreated handle does not add them twice.
    ''' </summary>
    Private Sub grVwAccCategoryMast_HandleCreated(sender As Object, e As EventArgs) Handles ccboNonIndDocRequired.HandleCreated, ccboIndDocRequired.HandleCreated
        Dim lcOXErrfunRet As OracleDataReader
        Dim lcSQLQuery As String = ""
        Dim lsSqlText As String = ""
        Try
            sender.Properties.Items.Clear()
            ' Query mode 2 returns the document descriptions.
            lsSqlText = gclsCompanySpecificMaster.getAccCategoryMaster(lcSQLServer, 2, "", lcSQLFlavour)
            lcOXErrfunRet = gobjCon.LD_DataReader(lsSqlText, lcSQLStatement, gnBIZ_RULE_CONTROL, gERRSEQ_HEAD_VALUE(0), lcSQLQuery, Nothing, lcSQLFlavour)
            ' With no reader or no rows, the combo box is left empty.
            If lcOXErrfunRet Is Nothing Then Exit Sub
            If lcOXErrfunRet.HasRows = False Then
                lcOXErrfunRet.Close()
                Exit Sub
            End If
            With lcOXErrfunRet
                Do While .Read
                    ' A null DOCDESC is added as an empty entry so that the item count matches the
                    ' rows read.
                    sender.Properties.Items.Add(IIf(IsDBNull(lcOXErrfunRet!DOCDESC) = True, "", lcOXErrfunRet!DOCDESC))
                    sender.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.F4)
                    sender.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    sender.Properties.DisplayMember = "DOCDESC"
                Loop
            End With
            lcOXErrfunRet.Close()
        Catch lcErr As Exception
            ShowError(lcErr, Me)
        End Try
    End Sub


    Private Sub ccboIndDocRequired_EditValueChanged(sender As Object, e As EventArgs) Handles ccboIndDocRequired.EditValueChanged
    End Sub

    Private Delegate Sub NewClickHandler()
    Private Delegate Sub EditClickHandler()
    ''' <summary>
    ''' The delegate type behind the ClickCancel event, which the Escape key raises.
    ''' </summary>
    Private Delegate Sub CancelClickHandler()
    Private Delegate Sub SaveClickHandler()
    Private Delegate Sub DeleteClickHandler()
    Private Delegate Sub FindClickHandler()
    Private Delegate Sub SearchClickHandler()
    Private Delegate Sub PrintClickHandler()
    Private Delegate Sub ExitClickHandler()
End Class

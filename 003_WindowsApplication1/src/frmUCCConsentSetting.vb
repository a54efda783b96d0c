' Lets the user choose a UCC category and tick consent per sub-category in a grid, then saves the
' ticked set. On load, the consent check editor is set up and the grid is filled with every active
' category. Picking a type reloads the grid through getUCCConsentSetting mode 1 and makes it
' editable. Saving turns the ticked rows into a quoted list, or "All", sends it through modes 2
' and 3, then reloads. The query text, the last result table and the selection count are fields
' shared by these handlers. Option Compare Text makes the "No" and "All" string tests ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common

Public Class frmUCCConsentSetting
    Dim objclsCo As New LDcommonFunctions
    Private singletoolbar As New LDToolBar
    Private blnFormCloseFlg As Boolean
    Private objfrmCommonBrowse As New FrmCommonBrowse
    Private formclose As Boolean
    Private strWhereClause As String
    Private strFetchField1 As String
    Private strFetchField2 As String = ""
    Private strfldname As String = ""
    Private strErrorField As String = ""
    ''' <summary>
    ''' Holds the table from the most recent query. fillTypecombo binds its DefaultView, fillgrid
    ''' binds the table itself, and btnSave overwrites it and only tests it for Nothing.
    ''' </summary>
    Private dtUCCCat As DataTable
    Private arrColumns As ArrayList
    Private strErrorMsg As String = ""
    Private consent As String
    Private stucctype As String
    Private objclsm As New TORVEDOR.clsMasterother

    Private Sub frmUCCConsentSetting_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Left = 0
        Me.Top = 0
        objclsCo.LD_DisableCloseButton(Me.Handle())
        ' The consent column stores decimals: checked is 1, and unchecked or grayed is 0. A null
        ' cell is drawn grayed. The select-all handler writes these 1/0 values, and Save counts
        ' only cells equal to 1.
        With Me.rpchkConsent
            .ValueChecked = CDec(1)
            .ValueUnchecked = CDec(0)
            .ValueGrayed = CDec(0)
            .NullStyle = StyleIndeterminate.Grayed
            .NullText = CDec(0)
            .ValueGrayed = CDec(0)
        End With
        ' Before any type is chosen, the grid shows all active categories, with its first two
        ' columns read-only.
        fillTypecombo()
        btnUCCMismatch.Enabled = False
        grvwConsent.Columns.Item(0).Width = 20
    End Sub

    Private Sub fillgrid()
        Try
            ' Mode 1 passes empty category arguments and the selected type, and returns query
            ' text, which getScrollableGridData then runs.
            strfldname = objclsm.getUCCConsentSetting(strcommonclientcode, 1, "", "", leucctype.Text, strGridMode)
            dtUCCCat = getScrollableGridData(strfldname, dstrfld, dblfld, arrWidth(0), strErrorField, Nothing)
            grconConsent.DataSource = dtUCCCat
            With grvwConsent
                ' Rows whose consent text is "No" (any case) are only selected; their cell values
                ' are not changed.
                For i As Integer = 0 To grvwConsent.RowCount - 1
                    If (Me.grvwConsent.GetRowCellValue(i, "consent") = "No") Then
                        grvwConsent.SelectRow(i)
                    End If
                Next
            End With
            grvwConsent.Columns.Item(0).Width = 20
            ' The edit flags are set again after rebinding, leaving column 0 editable, which
            ' fillTypecombo had locked.
            grvwConsent.Columns.Item(1).OptionsColumn.AllowEdit = False
            grvwConsent.Columns.Item(0).OptionsColumn.AllowEdit = True
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    Private Sub chkSelectAL_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAL.CheckedChanged
        Try
            ' If the grid is empty and the box is ticked, the box is unticked again. That
            ' re-enters this handler as Unchecked, which takes the else branch, loops over zero
            ' rows and hides the wait form.
            If (grvwConsent.RowCount() = 0 AndAlso chkSelectAL.CheckState() = CheckState.Checked) Then
                Dim result As DialogResult = XtraMessageBox.Show("No Records Found", "Message- " & Me.Text, MessageBoxButtons.OK)
                Me.chkSelectAL.CheckState = CheckState.Unchecked
            Else
                If (chkSelectAL.CheckState() = CheckState.Checked) Then
                    ' The wait form is shown only when ticking, but it is hidden after either
                    ' branch.
                    WaitForm.Instance("messageWait", Nothing) = True

                    For i As Integer = 0 To grvwConsent.RowCount - 1
                        grvwConsent.SetRowCellValue(i, "consent", 1)
                    Next

                Else
                    For i As Integer = 0 To grvwConsent.RowCount - 1
                        grvwConsent.SetRowCellValue(i, "consent", 0)
                    Next
                End If
                WaitForm.Instance("messageWait", Nothing) = False
            End If

        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Counts the rows chosen in one save; btnSave resets it to 0 before counting.
    ''' </summary>
    Dim i_ucccategory As Integer = 0
    Private rpchkConsent As New RepositoryItemCheckEdit


    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim succcategory, sub_ucccate As String
        Try

            If leucctype.Text = "" Then
                Dim result As DialogResult = XtraMessageBox.Show("Please Select UCC Type", "Message- " & Me.Text, MessageBoxButtons.OK)
            Else

                ''Save Grid ''#39186
                i_ucccategory = 0
                If XtraMessageBox.Show("Do you want to save UCC Consent ? ", "Alert- " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    stucctype = leucctype.Text
                    ' The select-all path skips the rows entirely and sends the literal "All" with
                    ' a count of 1.
                    If chkSelectAL.Checked = True Then
                        sub_ucccate = "All"
                        succcategory = "Yes"
                        i_ucccategory = i_ucccategory + 1
                    Else
                        For i As Integer = 0 To grvwConsent.RowCount - 1
                            ' Only cells equal to 1 count as consent, whether set by the check
                            ' editor or by select-all.
                            If (grvwConsent.GetRowCellValue(i, "consent") = 1) Then

                                i_ucccategory = i_ucccategory + 1
                                succcategory = "Yes"
                                ''change to sub_ucc.. asp 2462
                                If i_ucccategory = 1 Then
                                    ' The first chosen row opens the list and later rows add a
                                    ' comma. For example, Sub_UCC values "ab " and "cd" give
                                    ' 'ab','cd', with each value trimmed.
                                    sub_ucccate = "'" + grvwConsent.GetRowCellValue(i, "Sub_UCC").ToString.Trim + "'"
                                Else
                                    sub_ucccate = sub_ucccate & ",'" + grvwConsent.GetRowCellValue(i, "Sub_UCC").ToString.Trim + "'"
                                End If

                            End If
                        Next
                    End If
                    ' If nothing is ticked, the handler stops before any server call, so the later
                    ' count check never sees zero.
                    If i_ucccategory = 0 Then
                        XtraMessageBox.Show("Please Select UCC Consent ?  ", "Alert- " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    ' Mode 2 runs on every save. Mode 3 runs only for a row list, and such a list
                    ' starts with a quote, so it can never equal "All".
                    strfldname = objclsm.getUCCConsentSetting(strcommonclientcode, 2, succcategory, sub_ucccate, stucctype, strGridMode)
                    dtUCCCat = getScrollableGridData(strfldname, dstrfld, dblfld, arrWidth(0), strErrorField, Nothing)
                    If sub_ucccate <> "All" Then
                        ''adding sub ucc category 2462
                        strfldname = objclsm.getUCCConsentSetting(strcommonclientcode, 3, succcategory, sub_ucccate, stucctype, strGridMode)
                        dtUCCCat = getScrollableGridData(strfldname, dstrfld, dblfld, arrWidth(0), strErrorField, Nothing)
                    End If
                    ' A Nothing result from the last call ends the save with no success message
                    ' and no grid refresh.
                    If (dtUCCCat Is Nothing) Then Exit Sub
                    If i_ucccategory > 0 Then
                        XtraMessageBox.Show("Details Successfully updated", "Alert- " & Me.Text, MessageBoxButtons.OK)
                        Call fillgrid()
                    End If
                End If
            End If
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
        Try
            If XtraMessageBox.Show("Are you sure you want to Exit?", "Alert- " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Both close flags are set and the menu entry on frmMenu is re-enabled before the
                ' form closes.
                blnFormCloseFlg = True
                formclose = True
                With frmMenu
                    .mnuUCCConsentSetting.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Each type change reloads the grid, makes it editable, re-attaches the check editor and
    ''' enables the mismatch button.
    ''' </summary>
    Private Sub leucctype_EditValueChanged(sender As Object, e As EventArgs) Handles leucctype.EditValueChanged
        Try
            Call fillgrid()
            btnUCCMismatch.Enabled = True
            grvwConsent.OptionsBehavior.Editable = True
            grvwConsent.Columns("consent").ColumnEdit = Me.rpchkConsent
            grvwConsent.Columns.Item(1).OptionsColumn.AllowEdit = False
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    Private Sub fillTypecombo()
        ''to find active category for ucc consent setting(call from server side to fill the grid),#39186
        Dim strfldname As String = ""
        Dim strWhere As String = ""
        Dim strError As String = ""
        ' The grid gets four columns: code plus description, the code itself, a NULL consent
        ' column to be ticked, and the lowercased code as Sub_UCC, which Save sends. The rows are
        ' ordered by the combined description.
        strfldname += "SELECT DISTINCT F.ucc_cat||'.'|| F.DESCRIPTION UCC_CAT_DESC, F.UCC_CAT , NULL consent, LOWER(F.UCC_CAT) Sub_UCC "
        strfldname += "FROM lcustucccat F "
        strfldname += "WHERE F.Status = 'Active' order by 1"
        ' In Server mode, a random number is appended after a SQL "--" comment marker, so the
        ' query result is unchanged. The text is logged before and after encryption.
        If strGridMode = "Server" Then
            strRandomValue = CStr(Rnd())
            strfldname = strfldname & "--" & strRandomValue
            Logger.WriteLog(LogCategory.Debug, "SQL: " & strfldname)
            strfldname = CommonCryptoEngine.EncryptSql(strfldname, "YOUR_SQL_ENCRYPTION_KEY")
            Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & strfldname)
        End If
        ' The grid-mode argument is passed here, and in Server mode the encrypted text is what
        ' gets sent.
        dtUCCCat = getScrollableGridData(strfldname, dstrfld, dblfld, arrWidth(0), strError, strGridMode)
        grconConsent.DataSource = dtUCCCat.DefaultView
        grvwConsent.BestFitColumns()
        grvwConsent.Columns("consent").ColumnEdit = Me.rpchkConsent
        grvwConsent.Columns.Item(1).OptionsColumn.AllowEdit = False
        grvwConsent.Columns.Item(0).OptionsColumn.AllowEdit = False
    End Sub

    Private Sub leucctype_HandleCreated(sender As Object, e As EventArgs) Handles leucctype.HandleCreated
        leucctype.Visible = True
        Dim strFld_Name As String = ""
        Dim strError As String = ""
        Try
            With leucctype
                ' The lookup is filled only once. If the handle is created again, the existing
                ' DataSource skips this block, so the columns are not added twice.
                If .Properties.DataSource Is Nothing Then
                    ' Unlike the grid query, this list has no Status filter, so inactive
                    ' categories can also be picked.
                    strFld_Name += "SELECT f.ucc_cat||'.'|| f.DESCRIPTION UCC_CAT_DESC, f.UCC_CAT UCC_CAT "
                    strFld_Name += "FROM lcustucccat f "
                    If strGridMode = "Server" Then
                        strRandomValue = CStr(Rnd())
                        strFld_Name = strFld_Name & "--" & strRandomValue
                        Logger.WriteLog(LogCategory.Debug, "SQL: " & strFld_Name)
                        strFld_Name = CommonCryptoEngine.EncryptSql(strFld_Name, "YOUR_SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & strFld_Name)
                    End If
                    .Properties.DataSource = getScrollableGridData(strFld_Name, dstrfld, dblfld, arrWidth(0), strError, strGridMode).DefaultView
                    ''no need ucc category blank
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New LookUpColumnInfo("UCC_CAT_DESC", 20, "UCC_CAT_DESC"))
                    .Properties.Columns.Add(New LookUpColumnInfo("UCC_CAT", 10, "UCC_CAT"))
                    ' The lookup shows the description but returns the code, and it hides the code
                    ' column. leucctype.Text therefore carries the description into the mode 1 and
                    ' save calls.
                    .Properties.DisplayMember = "UCC_CAT_DESC"
                    .Properties.ValueMember = "UCC_CAT"
                    .Properties.Columns("UCC_CAT").Visible = False
                End If
            End With
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    Private Sub btnUCCMismatch_Click(sender As Object, e As EventArgs) Handles btnUCCMismatch.Click
        Try
            Dim strMnucode As String = "mnuSetUpImportExport"
            Dim strRight As String = ""
            ' Without the import/export menu right, the handler returns without opening the form.
            If (CheckMenuRight(strMnucode, strRight) = False) Then
                Exit Sub
            End If
            ' The module name is assigned before Show, so the import/export form opens with it
            ' already set.
            frmImportExport.pcImpexpOption = "REGULATORY" ''pass top module name
            frmImportExport.Show()
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub
End Class

' Drives the toolbar actions of a product scheme master form: browsing for a record, starting an
' add or an edit, and saving or abandoning changes. Browse loads a chosen key into the header
' controls and the detail grids. Add and Edit check user rights, unlock the controls and the five
' detail grids, and record the mode in pcEditFlag. Save validates the header, calls
' fillgrvwdetails, sends the header values, the mode and the five pc*list strings through
' prepareResult, then reloads and relocks the form. Option Compare Text makes every string
' comparison here case-insensitive, including the toolbar caption checks and the status code test
' on the save result.
Option Compare Text

Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Partial Public Class frmProductSchemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The five list fields are read only by Save, after fillgrvwdetails has run, and each is sent
    ''' as one labelled entry.
    ''' </summary>
    Private pcChargelist As String
    Private pcEmaillist As String
    Private pcSmslist As String
    Private pcTradelist As String
    Private pcDpschemelist As String
    ''' <summary>
    ''' Keeps the navigator position across FillNewData so the reload returns to the same record.
    ''' </summary>
    Private pnNetPosition As Integer
    ''' <summary>
    ''' Mode marker set by Add or Edit, sent with the save and compared in the No branch; empty
    ''' means no add or edit is under way.
    ''' </summary>
    Private pcEditFlag As String
    Private loToolBar As LDToolBar
    ''' <summary>
    ''' Edit refuses to start while this table has no rows, and Cancel reloads the first row's first
    ''' column as the key to display.
    ''' </summary>
    Private ldtTradePlatform As DataTable
    Dim loFunctions As LDcommonFunctions
    Dim llcccmdetails As clsLdmasterdetails

#Region " BrowseCodeSet "

    ''' <summary>
    ''' Opens the shared browse dialog on the scheme query and, if a row is picked, loads that
    ''' record.
    ''' </summary>
    Private Sub Cmbtn_Browse_Click() Handles Me.ToolBarBrowse
        Try
            Dim loCommonBrowse As New FrmCommonBrowse
            Dim lcBrowQuery As String = ""
            ' Builds the browse query with mode argument 3 and two empty strings.
            lcBrowQuery &= llcccmdetails.getLDProductSchemeMaster(gcUserCode, 3, "", "", ipAdd)
            With loCommonBrowse
                .pcBrowFormCap = GetEnglishOfValue(6105861)
                .Width = Me.Width
                .grvwBrowse.OptionsView.ColumnAutoWidth = True
                .pcBrowQuery = lcBrowQuery
                .pcBrowseInputString = GetEnglishOfValue(6105549)
                Dim loDlgRslt As DialogResult = .ShowDialog(Me)

                ' An empty return string means nothing was picked, so the form is left as it was.
                If .pcBrowRetString = String.Empty Then
                    Exit Sub
                End If
                ' The same returned key loads both the header controls and the detail grids.
                fillControls(loCommonBrowse.pcBrowRetString)
                intializegrvwdetails(loCommonBrowse.pcBrowRetString)
                dnFillDisplay.Position = .pnNetPosition
            End With
        Catch ex As Exception
            Call showError(ex, Me)
        End Try
    End Sub

#End Region

#Region " ToolBarActionSet "

    ''' <summary>
    ''' Starts a new record; the rights check comes first so a refused user sees the form unchanged.
    ''' </summary>
    Private Sub Cmbtn_Add_Click() Handles Me.ToolBarAdd
        Dim lcViewColumn As String = GetEnglishOfValue(6105936)
        Dim lcIsAccess As String = GetEnglishOfValue(6105987)

        If Not HaveUserRights(lcViewColumn, lcIsAccess) Then
            Exit Sub
        End If

        Try
            ' Clearing comes first, then the dates default to today and the three check boxes are
            ' cleared, so every new record starts from the same defaults.
            loFunctions.LD_ClearControls(Me)
            ddpFromdate.DateTime = Date.Today
            ddpTodate.DateTime = Date.Today
            chkReversal.Checked = 0
            chkSendToMargin.Checked = 0
            chkSubscription.Checked = 0
            pcEditFlag = GetEnglishOfValue(135876)
            loFunctions.LD_EnableChange(Me, True)
            CType(grvwTradePlatform, GridView).OptionsBehavior.Editable = True
            CType(grvwDpscheme, GridView).OptionsBehavior.Editable = True
            CType(grvwCharge, GridView).OptionsBehavior.Editable = True
            CType(grvwEmail, GridView).OptionsBehavior.Editable = True
            CType(grvwSms, GridView).OptionsBehavior.Editable = True
            loToolBar.LD_EnableDisableToolBar(brMainMenu, GetEnglishOfValue(1884))
            ' Disables each toolbar item whose caption matches the looked-up text; the match
            ' ignores case.
            For Each item In brMainMenu.Items
                If item.Caption = GetEnglishOfValue(71289) Then
                    item.Enabled = False
                End If
            Next

            ' Sets up the grid lookup editors, once for each of five column names.
            Dim lcSortColumn As String = GetEnglishOfValue(6105396)
            SetRepoGridLookupEdit(lcSortColumn)

            lcSortColumn = GetEnglishOfValue(6105437)
            SetRepoGridLookupEdit(lcSortColumn)

            lcSortColumn = GetEnglishOfValue(6105468)
            SetRepoGridLookupEdit(lcSortColumn)

            lcSortColumn = GetEnglishOfValue(6105503)
            SetRepoGridLookupEdit(lcSortColumn)

            lcSortColumn = GetEnglishOfValue(6105528)
            SetRepoGridLookupEdit(lcSortColumn)

        Catch ex As Exception
            Call showError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Starts editing the loaded record, after its own rights check.
    ''' </summary>
    Private Sub Cmbtn_Edit_Click() Handles Me.ToolBarEdit
        Dim lcViewColumn As String = GetEnglishOfValue(6106038)
        Dim lcIsAccess As String = GetEnglishOfValue(6106089)
        If Not HaveUserRights(lcViewColumn, lcIsAccess) Then
            Exit Sub
        End If
        Try

            ' With no rows loaded there is nothing to edit, so only a message is shown and the
            ' mode is not set.
            If ldtTradePlatform.Rows.Count > 0 Then
                pcEditFlag = GetEnglishOfValue(149407)
                loFunctions.LD_EnableChange(Me, True)
                ' The product code stays locked while editing, so the key of the record being
                ' changed cannot be altered.
                ctxtProductCode.Enabled = False
                CType(grvwTradePlatform, GridView).OptionsBehavior.Editable = True
                CType(grvwDpscheme, GridView).OptionsBehavior.Editable = True
                CType(grvwCharge, GridView).OptionsBehavior.Editable = True
                CType(grvwEmail, GridView).OptionsBehavior.Editable = True
                CType(grvwSms, GridView).OptionsBehavior.Editable = True
                loToolBar.LD_EnableDisableToolBar(brMainMenu, GetEnglishOfValue(71262))
                For Each item In brMainMenu.Items
                    If item.Caption = GetEnglishOfValue(71289) Then
                        item.Enabled = False
                    End If
                Next
            Else
                Dim loDResult As DialogResult = XtraMessageBox.Show(GetEnglishOfValue(6106142), GetEnglishOfValue(1127371) & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            Call showError(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Validates the header, asks for confirmation and then saves, keeps editing or abandons the
    ''' changes.
    ''' </summary>
    Private Sub Cmbtn_Save_Click() Handles Me.ToolBarSave
        Dim lcMesage As String
        Dim llCollData As ArrayList
        Dim lclReturn As String
        Try
            ' Each check stops at the first empty field and puts the focus on it, so only one
            ' message appears per attempt.
            If ctxtProductCode.Text.ToString.Trim = "" Then
                Dim loDResult As DialogResult = XtraMessageBox.Show(GetEnglishOfValue(6106219), Text, MessageBoxButtons.OK)
                ctxtProductCode.Focus()
                Exit Sub
            End If

            If ctxtProductName.Text.ToString.Trim = "" Then
                Dim loDResult As DialogResult = XtraMessageBox.Show(GetEnglishOfValue(6106270), Text, MessageBoxButtons.OK)
                ctxtProductName.Focus()
                Exit Sub
            End If

            If ctxtValidityPeriod.Text.ToString.Trim = "" Then
                Dim loDResult As DialogResult = XtraMessageBox.Show(GetEnglishOfValue(6106321), Text, MessageBoxButtons.OK)
                ctxtValidityPeriod.Focus()
                Exit Sub
            End If

            If lefirmType.Text.ToString.Trim = "" Then
                Dim loDResult As DialogResult = XtraMessageBox.Show(GetEnglishOfValue(6106378), Text, MessageBoxButtons.OK)
                lefirmType.Focus()
                Exit Sub
            End If

            If leAccountType.Text.ToString.Trim = "" Then
                Dim loDResult As DialogResult = XtraMessageBox.Show(GetEnglishOfValue(4835840), Text, MessageBoxButtons.OK)
                leAccountType.Focus()
                Exit Sub
            End If

            If ddpFromdate.Text.ToString.Trim = "" Then
                Dim loDResult As DialogResult = XtraMessageBox.Show(GetEnglishOfValue(6106423), Text, MessageBoxButtons.OK)
                ddpFromdate.Focus()
                Exit Sub
            End If

            If ddpTodate.Text.ToString.Trim = "" Then
                Dim loDResult As DialogResult = XtraMessageBox.Show(GetEnglishOfValue(4804146), Text, MessageBoxButtons.OK)
                ddpTodate.Focus()
                Exit Sub
            End If

            ' The subscription box and amount must agree: checked needs an amount, and unchecked
            ' must have none.
            If chkSubscription.Checked = True And ntxtSubscription.Text = "" Then
                Dim loDResult As DialogResult = XtraMessageBox.Show(GetEnglishOfValue(6106470), Text, MessageBoxButtons.OK)
                ntxtSubscription.Focus()
                Exit Sub
            End If

            If chkSubscription.Checked = 0 And ntxtSubscription.Text <> "" Then
                Dim loDResult As DialogResult = XtraMessageBox.Show(GetEnglishOfValue(6106535), Text, MessageBoxButtons.OK)
                chkSubscription.Focus()
                Exit Sub
            End If

            ' Runs before the confirmation prompt, and the list fields it precedes are then read
            ' when the entries are built.
            fillgrvwdetails()
            lcMesage = XtraMessageBox.Show(GetEnglishOfValue(1896365), GetEnglishOfValue(5918775), MessageBoxButtons.YesNoCancel)
            If lcMesage = DialogResult.Yes Then
                ' Apart from the first entry, each entry is a looked-up label with its value
                ' appended, in a fixed order.
                llCollData = New ArrayList
                With llCollData
                    .Add(GetEnglishOfValue(1891))
                    .Add(GetEnglishOfValue(6106604) & pcEditFlag)
                    ' Val reads the leading digits of the first four characters, so "12ab" gives
                    ' 12 and a non-numeric start gives 0.
                    .Add(GetEnglishOfValue(5458356) & Val(gcFinancialYear.Substring(0, 4)))
                    .Add(GetEnglishOfValue(6106639) & ctxtProductCode.Text.ToString.Trim)
                    .Add(GetEnglishOfValue(6106676) & ctxtProductName.Text.ToString.Trim)
                    .Add(GetEnglishOfValue(6106713) & ctxtValidityPeriod.Text.ToString.Trim)
                    .Add(GetEnglishOfValue(6106756) & ddpFromdate.DateTime.ToString(GetEnglishOfValue(136220)))
                    .Add(GetEnglishOfValue(5258022) & ddpTodate.DateTime.ToString(GetEnglishOfValue(136220)))
                    ' The amount is sent only when subscription is checked; otherwise 0 is sent.
                    .Add(GetEnglishOfValue(6106787) & If(chkSubscription.Checked = True, ntxtSubscription.Text.Trim, 0))
                    .Add(GetEnglishOfValue(6106832) & leAccountType.Text.ToString.Trim)
                    .Add(GetEnglishOfValue(6106869) & lefirmType.Text.ToString.Trim)
                    ' Check boxes are sent as 1 or 0.
                    .Add(GetEnglishOfValue(6106900) & If(chkReversal.Checked = True, 1, 0))
                    .Add(GetEnglishOfValue(6106931) & If(chkSendToMargin.Checked = True, 1, 0))
                    .Add(GetEnglishOfValue(6106982) & pcChargelist)
                    .Add(GetEnglishOfValue(6107021) & pcEmaillist)
                    .Add(GetEnglishOfValue(6107060) & pcSmslist)
                    .Add(GetEnglishOfValue(6107097) & pcTradelist)
                    .Add(GetEnglishOfValue(6107130) & pcDpschemelist)
                End With
                ' Sends the entries with comma and tilde delimiters and the first field of the
                ' first user-details row, and takes the reply as a string.
                lclReturn = CStr(prepareResult(GetEnglishOfValue(6107159), llCollData, vcommaDelimiter, vTildaDelimiter, CStr(gaUserDetails(0)(0)), 1))
                ' The first two characters are a status code. When it does not match, the text
                ' from position 7 is shown and Exit Sub skips clearing the mode, so the user can
                ' correct the data and save again in the same mode.
                If lclReturn.Substring(0, 2) <> GetEnglishOfValue(2104) Then
                    Dim loDResult As DialogResult = XtraMessageBox.Show(lclReturn.Substring(7), GetEnglishOfValue(6107222), MessageBoxButtons.OK)
                    Exit Sub
                Else
                    ' On success the text after the two-character code is shown.
                    XtraMessageBox.Show(lclReturn.Substring(2), GetEnglishOfValue(6107222), MessageBoxButtons.OK)
                    ' Saves the position, reloads, then restores it so the saved record stays on
                    ' screen.
                    pnNetPosition = dnFillDisplay.Position
                    FillNewData()
                    dnFillDisplay.Position = pnNetPosition
                    loToolBar.LD_EnableDisableToolBar(brMainMenu, GetEnglishOfValue(71280))
                    loFunctions.LD_EnableChange(Me, False)
                    dnFillDisplay.Enabled = True
                    CType(grvwTradePlatform, GridView).OptionsBehavior.Editable = False
                    CType(grvwDpscheme, GridView).OptionsBehavior.Editable = False
                    CType(grvwCharge, GridView).OptionsBehavior.Editable = False
                    CType(grvwEmail, GridView).OptionsBehavior.Editable = False
                    CType(grvwSms, GridView).OptionsBehavior.Editable = False
                End If
                ' Reached only after a successful save, which ends the add or edit.
                pcEditFlag = String.Empty
            ElseIf lcMesage = DialogResult.No Then
                ' No keeps the form editable and keeps the current mode. The product code stays
                ' locked only while editing, so a record begun as an Add is still saved as one.
                If pcEditFlag <> GetEnglishOfValue(135876) Then
                    pcEditFlag = GetEnglishOfValue(149407)
                End If
                loFunctions.LD_EnableChange(Me, True)
                ctxtProductCode.Enabled = (pcEditFlag = GetEnglishOfValue(135876))
            ElseIf lcMesage = DialogResult.Cancel Then
                ' Cancel drops the changes: it clears the mode, locks the controls and grids,
                ' enables every toolbar item except the one whose caption matches, then reloads.
                pcEditFlag = String.Empty
                loFunctions.LD_EnableChange(Me, False)
                CType(grvwTradePlatform, GridView).OptionsBehavior.Editable = False
                CType(grvwDpscheme, GridView).OptionsBehavior.Editable = False
                CType(grvwCharge, GridView).OptionsBehavior.Editable = False
                CType(grvwEmail, GridView).OptionsBehavior.Editable = False
                CType(grvwSms, GridView).OptionsBehavior.Editable = False
                For Each item In brMainMenu.Items
                    If item.Caption = GetEnglishOfValue(71280) Then
                        item.Enabled = False
                    Else
                        item.Enabled = True
                    End If
                Next
                pnNetPosition = dnFillDisplay.Position
                FillNewData()
                dnFillDisplay.Position = pnNetPosition
                ' If the reload brings no rows, the controls are cleared; otherwise they show the
                ' record keyed by the first row's first column.
                If ldtTradePlatform.Rows.Count = 0 Then
                    loFunctions.LD_ClearControls(Me)
                Else
                    fillControls(ldtTradePlatform.Rows(0).Item(0))
                End If
                dnFillDisplay.Enabled = True

            End If

        Catch ex As Exception
            Call showError(ex, Me)
        End Try
    End Sub

#End Region

End Class

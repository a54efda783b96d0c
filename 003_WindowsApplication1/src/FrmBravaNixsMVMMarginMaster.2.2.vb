' Event handlers and toolbar actions for a screen that keeps derivatives MVM margin records for
' firm, exchange and security combinations. The mode flag mCucat is set by OnAdd ("I") and OnEdit
' ("U"), and it steers firm validation and how OnSave picks firms. OnBrowse and OnFind query the
' margin table over a database link, then pass the chosen firm, exchange and security code to
' DisplayRecord and GetFirmNumberGrid. OnSave builds a list of ¥-separated procedure parameters
' and runs a stored procedure whose reply starts with a status code. Option Compare Text makes the
' string comparisons here, such as the mode and year checks, case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class FrmBravaNixsMVMMarginMaster
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Both range checks run on every pass, but no value can fail both, so at most one tooltip
    ''' appears before focus is held.
    ''' </summary>
    Private Sub cTxtMargin_Properties_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtMargin.Validating
        Try
            ' Text is converted to a number for this comparison. Empty or non-numeric text throws
            ' and goes to the Catch, which cancels, so such text holds focus. Accepted
            ' values are above 0 and up to 100 inclusive.
            If cTxtMargin.Text > 100 Then
                moCCmtooltip.ShowToolTip(cTxtMargin, " MVM Margin cannot be Greater than 100", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.TopCenter, True)
                e.Cancel = True
            End If

            If cTxtMargin.Text <= 0 Then
                moCCmtooltip.ShowToolTip(cTxtMargin, " MVM Margin cannot be less than 0", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.TopCenter, True)
                e.Cancel = True
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
            e.Cancel = True
        End Try
    End Sub


    ''' <summary>
    ''' GetExchange runs each time the exchange lookup gains focus, not once per record.
    ''' </summary>
    Private Sub leexchange_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles leexchange.GotFocus
        GetExchange()

    End Sub

    Private Sub chkCmbFirm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles chkCmbFirm.KeyDown
        Try
            ' Space opens the dropdown, so the list can be reached from the keyboard; the other
            ' lookups and the date editor handle it the same way.
            If e.KeyCode = Keys.Space Then
                chkCmbFirm.ShowPopup()
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub


    Private Sub chkCmbFirm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkCmbFirm.Validating
        Try
            ' A blank firm is rejected unless the screen is in update ("U") mode.
            If mCucat <> "U" Then
                If chkCmbFirm.Text = "" Then
                    moCCmtooltip.ShowToolTip(chkCmbFirm, "Firm cannot be left Blank", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.TopCenter, True)
                    e.Cancel = True
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the firm combo always moves focus to the exchange lookup, which fixes the entry
    ''' order from firm to exchange.
    ''' </summary>
    Private Sub chkCmbFirm_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles chkCmbFirm.Leave
        leexchange.Focus()

    End Sub

    Private Sub grVwFirm_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwFirm.FocusedRowChanged
        Try
            ' A negative handle is not a data row, so there is no Select or Firm cell to read.
            If grVwFirm.FocusedRowHandle < 0 Then Exit Sub
            ' Only a row whose Select cell equals 1 copies its Firm value into the combo text;
            ' unticked rows leave the text unchanged.
            If Me.grVwFirm.GetRowCellValue(Me.grVwFirm.FocusedRowHandle, "Select") = 1 Then

                chkCmbFirm.Text = Me.grVwFirm.GetRowCellValue(Me.grVwFirm.FocusedRowHandle, "Firm")

            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub grConAllData_Load(ByVal sender As Object, ByVal e As EventArgs) Handles grConAllData.Load
        grConAllData.Focus()
    End Sub


    Private Sub leexchange_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles leexchange.KeyDown
        Try
            If e.KeyCode = Keys.Space Then
                leexchange.ShowPopup()
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub leSecurityCode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles leSecurityCode.KeyDown
        Try
            If e.KeyCode = Keys.Space Then
                leSecurityCode.ShowPopup()
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub


    Private Sub DtApplication_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DtApplication.KeyDown
        If e.KeyCode = Keys.Space Then

            DtApplication.ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' Blank text passes. Any other text must be at least seven characters long, or Substring
    ''' throws and the Catch handles it.
    ''' </summary>
    Private Sub DtApplication_Validating(sender As Object, e As CancelEventArgs) Handles DtApplication.Validating

        Try
            If DtApplication.Text = "" Then
                Exit Sub
            End If
            ' The year is taken from character 6 onward and compared as text with the two ends of
            ' gcFinancialyear. For example, "15-06-2023" gives "2023", and "2023-2024" gives
            ' bounds "2023" and "2024", so the date passes.
            If DtApplication.Text.Substring(6) < gcFinancialyear.Substring(0, 4) Or DtApplication.Text.Substring(6) > gcFinancialyear.Substring(5) Then
                ' e.Cancel is not set here, so the tooltip is a warning and focus may still leave
                ' the editor.
                moCCmtooltip.ShowToolTip(DtApplication, "Application Date should be in between '" & gcFinancialyear & "'", Nothing, ToolTipLocation.TopCenter, True)
                Exit Sub
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub


    Private Sub leSecurityCode_GotFocus(sender As Object, e As EventArgs) Handles leSecurityCode.GotFocus
        Try
            getSecurityCode()
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' On Yes, mbClose is set and the main menu entries, including this screen's own entry, are
    ''' enabled again before the form closes. On No, nothing changes.
    ''' </summary>
    Private Sub OnClose()
        Try
            If XtraMessageBox.Show("Do You want to Exit", "ZENSATRO -MVM Margin Master", Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mbClose = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuDerivativesMVMMargin.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub OnBrowse()
        Try
            Dim psSqlStr As String = ""
            Dim loBrowse As New FrmCommonBrowse
            Dim VsSPlitStr() As String

            ' Margin rows are joined to company rows on firm number and on scrip code matched to
            ' company.oowncode, which adds the security name column.
            psSqlStr = " select tblderivativesmvmmargin.cfirmnumber as ""Firm"", tblderivativesmvmmargin.cexchcode as ""Exchange"", " &
                            "tblderivativesmvmmargin.cscripcode as ""Security Code"", company.fibsacct as ""SecurityName"", " &
                             "tblderivativesmvmmargin.ddtoftran as ""DateOfTran"", tblderivativesmvmmargin.nmvmmargin as ""Margin"", " &
                             "tblderivativesmvmmargin.nadditionallongmargin as ""AddLong"", tblderivativesmvmmargin.nadditionalshortmargin as ""AddShort"", " &
                             "tblderivativesmvmmargin.nspeciallongmargin as ""SpecialLong"", tblderivativesmvmmargin.nspecialshortmargin as ""SpecialShort"" " &
                             "from ldbo.tblderivativesmvmmargin@cmldlink,company@cmldlink " &
                             "where tblderivativesmvmmargin.cfirmnumber = company.firmnumber  " &
                             "and tblderivativesmvmmargin.cscripcode=company.oowncode "

            With loBrowse
                .pcBrowFormCap = " Browse : derivatives MVM Margin Details."
                .pcBrowQuery = psSqlStr
                .mbmultivalue = True
                .ShowDialog()
            End With

            ' The browse reply is split on commas. Part 0 is used as the firm and part 1 as the
            ' exchange, while the security code is read from the browse grid's focused row.
            VsSPlitStr = Split(loBrowse.pcBrowRetString, ",", , CompareMethod.Text)
            ' The split runs first, but its parts are used only when the browse returned text.
            If loBrowse.pcBrowRetString <> "" Then

                DisplayRecord(VsSPlitStr(0), VsSPlitStr(1), loBrowse.grvwBrowse.GetRowCellValue(loBrowse.grvwBrowse.FocusedRowHandle, "Security Code"))
                GetFirmNumberGrid(VsSPlitStr(1), loBrowse.grvwBrowse.GetRowCellValue(loBrowse.grvwBrowse.FocusedRowHandle, "Security Code"), VsSPlitStr(0))
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub OnFind()
        Try
            Dim psSqlStr As String = ""
            Dim FrmSearch As New frmCommonSearch
            Dim VsSPlitStr() As String

            psSqlStr = " select tblderivativesmvmmargin.cfirmnumber as ""Firm"",tblderivativesmvmmargin.cexchcode as ""Exchange"",tblderivativesmvmmargin.cscripcode as ""SecurityCode"",tblderivativesmvmmargin.ddtoftran as ""DateOfTran"" from ldbo.tblderivativesmvmmargin@cmldlink"

            With FrmSearch
                .pcSearchFormCap = " Find : Derivatives MVM Margin"
                .SearchSQL = psSqlStr
                ' Each searchable field is a caption and column pair joined by §, and pairs are
                ' separated by ¥; the caption "Code" searches the exchange column.
                .SearchFiledsList = "Firm§tblderivativesmvmmargin.cfirmnumber¥" + _
                                    "Code§tblderivativesmvmmargin.cexchcode¥" + _
                                    "SecurityCode§tblderivativesmvmmargin.cscripcode"
                .ShowDialog()
            End With

            ' The search reply is ¥-separated, and its first three parts go to DisplayRecord in
            ' the same order; GetFirmNumberGrid takes them as parts 1, 2 and 0.
            VsSPlitStr = Split(FrmSearch.pcSearchRetString, "¥", , CompareMethod.Text)
            If FrmSearch.pcSearchRetString <> "" Then
                DisplayRecord(VsSPlitStr(0), VsSPlitStr(1), VsSPlitStr(2))
                GetFirmNumberGrid(VsSPlitStr(1), VsSPlitStr(2), VsSPlitStr(0))
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub OnAdd()
        Try
            ' The role check gates the whole action; when it fails, the screen state is left
            ' unchanged.
            If Checkrole("BravaNixsMVMMarginAdd", " ") = True Then
                mCucat = "I"
                moLDCommonFunction.LD_ClearControls(Me)
                moLDCommonFunction.LD_EnableChange(Me, True)
                moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "New")
                ' In add mode dnFillDisplay and the toolbar item named Exit are disabled until the
                ' toolbar state changes again.
                dnFillDisplay.Enabled = False
                For Each mnuItem In LDBarManager.Items
                    If mnuItem.Name = "Exit" Then
                        mnuItem.enabled = False
                    End If
                Next
                ' The firm grid is emptied before GetAllFirmNumber fills it.
                grConFirm.DataSource() = Nothing
                GetAllFirmNumber()
                chkCmbFirm.Focus()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub OnEdit()
        Try

            If Checkrole("BravaNixsMVMMarginEdit", " ") = True Then
                ' Edit mode makes the Select column editable so firms can be ticked, and enables
                ' only the margin text boxes listed below.
                grVwFirm.Columns("Select").OptionsColumn.AllowEdit = True
                mCucat = "U"
                cTxtMargin.Enabled = True
                cTxtMargin.Focus()
                ctxtAddLong.Enabled = True
                ctxtAddShort.Enabled = True
                ctxtSpecialLong.Enabled = True
                ctxtSpecialShort.Enabled = True
                moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Edit")
                grVwFirm.OptionsBehavior.Editable = True
                dnFillDisplay.Enabled = False
                For Each mnuItem In LDBarManager.Items
                    If mnuItem.name = "Exit" Then
                        mnuItem.enabled = False
                    End If
                Next

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub OnSave()
        Try

            Dim QuerySelect As String
            Dim dtTable As DataTable
            ' This repeats the range rule from the margin Validating handler, so a save is refused
            ' for values at or below 0 or above 100 even if validation did not run.
            If cTxtMargin.Text > 100 Or cTxtMargin.Text <= 0 Then
                moCCmtooltip.ShowToolTip(cTxtMargin, "Margin should be greater than 0 and less than 100", System.Drawing.SystemIcons.Exclamation.ToBitmap, ToolTipLocation.TopCenter, True)
                Exit Sub
            End If

            Dim Values As ArrayList = New ArrayList

            ' Setting the focused row to RowCount moves focus past the last data row before the
            ' Select values are read, and changing the focused row ends an open cell edit.
            grVwFirm.FocusedRowHandle = grVwFirm.RowCount

            Dim Ldata As String = ""
            ' Ldata collects the FirmNumber of each ticked row with a trailing comma, for example
            ' "F1,F2,".
            For i As Integer = 0 To grVwFirm.RowCount - 1
                If Me.grVwFirm.GetRowCellValue(i, "Select") = 1 Then
                    Ldata = Ldata & Me.grVwFirm.GetRowCellValue(i, "FirmNumber").ToString() & ","
                End If

            Next


            If mCucat = "U" Then
                QuerySelect = ""
                QuerySelect = QuerySelect & " select distinct company.oowncode as ""SecurityCode"",company.fibsacct as ""SecurityName"" from company@cmldlink "
                QuerySelect = QuerySelect & " where company.firmnumber in " & String.Format("'{0}'", Ldata.ToString().Replace(", ", "','"))
                dtTable = New DataTable
                If dtTable.Rows.Count > 0 Then
                    XtraMessageBox.Show("Security Code does not exist in selected Firm", "ZENSATRO - Derivatives MVM Margin")
                    Exit Sub
                End If

            End If

            WaitForm.Instance("Loading...", Me) = True

            With Values
                .Add("oResult¥O¥C¥")
                If mCucat = "I" Then
                    ' In add mode the firms come from the combo, with ", " turned into "," and a
                    ' trailing comma added. For example, "F1, F2" becomes "F1,F2,", which matches
                    ' the format of Ldata used in update mode.
                    .Add("icFirmnumber¥I¥C¥" & chkCmbFirm.EditValue.ToString().Replace(", ", ",") & ",")
                Else
                    .Add("icFirmnumber¥I¥C¥" & Ldata)
                End If

                .Add("icexchcode¥I¥C¥" & leexchange.Text)
                .Add("icscripcode¥I¥C¥" & leSecurityCode.Text)
                ' The date is passed as text in dd-MMM-yyyy form, not as a date value.
                .Add("iddtoftran¥I¥C¥" & DtApplication.DateTime.ToString("dd-MMM-yyyy"))
                .Add("inmvmmargin¥I¥N¥" & cTxtMargin.Text)
                .Add("inaddlong¥I¥N¥" & ctxtAddLong.Text)
                .Add("inaddshort¥I¥N¥" & ctxtAddShort.Text)
                .Add("inspeciallong¥I¥N¥" & ctxtSpecialLong.Text)
                .Add("inspecialshort¥I¥N¥" & ctxtSpecialShort.Text)
                ' The mode flag is passed as well, so the same procedure handles both insert and
                ' update.
                .Add("iMcuact¥I¥C¥" & mCucat)
            End With

            Dim sResult As String = ""
            WaitForm.Instance("Loading...", Nothing) = False


            sResult = LD_ExecProcedure("ZENSATRO.SP_BravaNixMVMMargin", Values, gcUserId, gcUserPass, gcDataString(0), 1)


            ' The reply begins with a two-character status, and "99" means success. The text shown
            ' starts at character 3, so "99|Saved" would display "Saved".
            If Not sResult.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(sResult.Substring(3), "ZENSATRO -MVM Margin Master")
                ' On failure the message is shown and the grid is not refreshed.
                Exit Sub
            End If

            XtraMessageBox.Show(sResult.Substring(3), "ZENSATRO -MVM Margin Master")
            ' RefreshData runs only after a successful save.
            RefreshData()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    Private Sub Onexcel()
        Try
            ' The all-data grid view is passed for spreadsheet export, with this form as the
            ' owner.
            FrmSpreadSheet.ShowDocument(grVwAllData, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

End Class

' Implements the search, save, Escape-key and load handling of the depository master form, all
' working on the shared record table dtDepositoryMast, the action marker pcDataAction and the
' navigator dnFillDisplay. Load builds the toolbar, fills the lists and shows the grid for the
' first record. Search opens a common search dialog and reloads the fields and grid from the two
' keys it returns. Save validates the inputs and packs each field into an ordered list of prefixed
' strings for LD_SQLSave. It then reloads the lists, reselects a record according to pcDataAction,
' and returns the form to browse mode.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Columns
Imports TORVEDOR
Imports CCMService.Common

Partial Public Class frmLDDepositoryMaster
    Inherits XtraForm
    Implements Menu.IMenuDetails

    ''' <summary>
    ''' Builds the search SQL for the login financial year from getLDDepositoryMast. For one user
    ''' type, the returned text is decrypted and only the part before a separator is kept.
    ''' </summary>
    Private Sub cmdSearch_Click_1() Handles Me.SearchClicked
        Try
            Dim CsearchString As String

            Dim pcSearchForm As New frmCommonSearch
            CsearchString = getLDDepositoryMast(GlobalVariables.pcLoginFinYear, 2, "", "", "", GlobalVariables.pcUserType)
            If GlobalVariables.pcUserType = GetString(38015) Then
                CsearchString = CommonCryptoEngine.DecryptSql(CsearchString, GetString(69177))
                Dim sArr() As String = Nothing
                ' Split returns the whole string in sArr(0) when the separator is absent, so in
                ' that case the decrypted text is used unchanged.
                sArr = Split(CsearchString, GetString(38018))
                CsearchString = sArr(0)
            End If
            With pcSearchForm
                .StartPosition = FormStartPosition.CenterParent
                .SearchFiledsList = GetString(5261342)
                .pcSearchFormCap = GetString(5261500)
                .GridColumnNames = GetString(5261563)
                .OrderBy = GetString(5261630)

                .SearchSQL = CsearchString
                Dim ssn As String = .ctxtSreachText.Text.ToUpper


            End With

            Dim drSearchResult As DialogResult = pcSearchForm.ShowDialog

            ' The keys are passed swapped: sArray(1) goes first and sArray(0) second. The check
            ' matters because an empty return string splits into a single element, and indexing
            ' sArray(1) would throw.
            Dim sArray() As String = Split(pcSearchForm.pcSearchRetString, GetString(5304))
            If pcSearchForm.pcSearchRetString <> [String].Empty Then
                FillMasterFields(sArray(1), sArray(0))
                FillCategoryGrid(sArray(1), sArray(0))
            End If
            ' The navigator takes the dialog's position whether or not a row was picked. The
            ' dialog is disposed only after all its values have been read.
            dnFillDisplay.Position = pcSearchForm.pnNetPosition
            pcSearchForm.Dispose()

        Catch ex As Exception
            ShowError(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Asks for confirmation first. Any answer other than Yes leaves without validating or saving
    ''' anything.
    ''' </summary>
    Private Sub cmbDetEntry_Click() Handles Me.SaveClicked
        If XtraMessageBox.Show(GetString(5255076), GetString(5260408), MessageBoxButtons.YesNo) <> System.Windows.Forms.DialogResult.Yes Then Exit Sub

        Try

            If cCtxtDpName.Text = "" Then
                XtraMessageBox.Show(GetString(5261665), GetString(5260408))
                cCtxtDpName.Focus()
                Exit Sub
            End If
            ' The code must be non-empty and must also differ from one fixed string.
            If cTxtDpCode.Text = "" Or cTxtDpCode.Text = GetString(1722116) Then
                XtraMessageBox.Show(GetString(5261724), GetString(5260408))
                cTxtDpCode.Focus()
                Exit Sub
            End If
            ' Only the length is tested. A five-character pin code is refused, while any six or
            ' more characters pass, whether digits or not.
            If cTxtPinCode.Text.Length < 6 Then
                XtraMessageBox.Show(GetString(4692725), GetString(5260408))
                cTxtPinCode.Focus()
                Exit Sub
            End If

            Dim lcChoosenForm As String = ""
            grVwFirmName.FocusedRowHandle = grVwFirmName.RowCount
            ' Collects one column's value from each grid row whose check column equals 1,
            ' appending a separator after each. Two ticked rows A and B therefore give "A",
            ' separator, "B", separator, with a trailing separator.
            For itr As Integer = 0 To grVwFirmName.RowCount - 1
                If grVwFirmName.GetRowCellValue(itr, GetString(1213572)) = 1 Then
                    lcChoosenForm &= grVwFirmName.GetRowCellValue(itr, GetString(140202)).ToString & GetString(4386)
                End If
            Next

            WaitForm.Instance(GetString(1213146), Me) = True
            Dim pcSQLStrings As New ArrayList
            cmdAddDelDepositoryMaster()
            pcSQLStrings.Clear()
            ' The list is positional: a header, the action, the firms, the financial year ID, the
            ' record code, then one entry per field. LD_SQLSave receives the entries in this
            ' order.
            pcSQLStrings.Add(GetString(1891))
            pcSQLStrings.Add(GetString(4612955) & pcDataAction)
            ' For this one action, the firm comes from the combo's trimmed edit value, with one
            ' substring replaced by the separator and a separator added at the end. Every other
            ' action sends the ticked grid rows.
            If pcDataAction = GetString(135876) Then
                pcSQLStrings.Add(GetString(752147) & CmbFirmName.EditValue.ToString.Trim.Replace(GetString(741887), GetString(4386)) & GetString(4386))
            Else
                pcSQLStrings.Add(GetString(752147) & lcChoosenForm)
            End If

            pcSQLStrings.Add(GetString(762920) & GlobalVariables.pcLoginFinYearID)
            ' Under the same action only the prefix is sent; every other action appends
            ' pnUpdateCode.
            If pcDataAction = GetString(135876) Then
                pcSQLStrings.Add(GetString(5259955))
            Else
                pcSQLStrings.Add(GetString(5259955) & pnUpdateCode)
            End If

            ' Each blank field is sent as the same fallback string rather than an empty value.
            ' Name, code and pin code were already checked above; the code and pin code are sent
            ' untrimmed.
            pcSQLStrings.Add(GetString(5259994) & IIf(cCtxtDpName.Text.ToString.Trim = "", GetString(5403), cCtxtDpName.Text.ToString.Trim))
            pcSQLStrings.Add(GetString(4621242) & IIf(cTxtDpCode.Text = "", GetString(5403), cTxtDpCode.Text))
            pcSQLStrings.Add(GetString(5260037) & IIf(cTxtContactPerson1.Text.ToString.Trim = "", GetString(5403), cTxtContactPerson1.Text.ToString.Trim))
            pcSQLStrings.Add(GetString(5260080) & IIf(cTxtContactPerson2.Text.ToString.Trim = "", GetString(5403), cTxtContactPerson2.Text.ToString.Trim))
            pcSQLStrings.Add(GetString(135939) & IIf(cTxtAddress1.Text.ToString.Trim = "", GetString(5403), cTxtAddress1.Text.ToString.Trim))
            pcSQLStrings.Add(GetString(135970) & IIf(cTxtAddress2.Text.ToString.Trim = "", GetString(5403), cTxtAddress2.Text.ToString.Trim))
            pcSQLStrings.Add(GetString(136001) & IIf(ctxtAddress3.Text.ToString.Trim = "", GetString(5403), ctxtAddress3.Text.ToString.Trim))
            pcSQLStrings.Add(GetString(136032) & IIf(LeCity.Text.ToString.Trim = "", GetString(5403), LeCity.Text.ToString.Trim))
            pcSQLStrings.Add(GetString(748399) & IIf(LeState.Text.ToString.Trim = "", GetString(5403), LeState.Text.ToString.Trim))
            pcSQLStrings.Add(GetString(5260123) & IIf(cTxtPinCode.Text = "", GetString(5403), cTxtPinCode.Text))
            pcSQLStrings.Add(GetString(5260152) & IIf(cTxtTelephoneNo1.Text.ToString.Trim = "", GetString(5403), cTxtTelephoneNo1.Text.ToString.Trim))
            pcSQLStrings.Add(GetString(5260199) & IIf(cTxtTelPhoneNo2.Text.ToString.Trim = "", GetString(5403), cTxtTelPhoneNo2.Text.ToString.Trim))
            pcSQLStrings.Add(GetString(5260246) & IIf(cTxtTelPhoneNo3.Text.ToString.Trim = "", GetString(5403), cTxtTelPhoneNo3.Text.ToString.Trim))
            pcSQLStrings.Add(GetString(2809078) & IIf(cTxtFAX.Text.ToString.Trim = "", GetString(5403), cTxtFAX.Text.ToString.Trim))
            pcSQLStrings.Add(GetString(5184594) & IIf(cTxtMobileNo.Text.ToString.Trim = "", GetString(5403), cTxtMobileNo.Text.ToString.Trim))
            pcSQLStrings.Add(GetString(5260293) & IIf(cTxtPagerNo.Text.ToString.Trim = "", GetString(5403), cTxtPagerNo.Text.ToString.Trim))
            pcSQLStrings.Add(GetString(5260318) & IIf(cCboDepository.Text.ToString.Trim = "", GetString(5403), cCboDepository.Text.ToString.Trim))
            WaitForm.Instance(GetString(1213146), Nothing) = False
            Dim lcMessage As String = ""
            lcMessage = CmnModule.LD_SQLSave(GetString(5260353), pcSQLStrings, GlobalVariables.pcLoginCode,
                                             GlobalVariables.pcCompanyCode,
                                             GlobalVariables.pcDatabaseUsers(0), 1)
            ' The first two characters of the reply are compared with a status string, and the
            ' text from the fourth character onward is shown. A reply shorter than three
            ' characters throws here and reaches the Catch.
            If lcMessage.Substring(0, 2) <> GetString(2104) Then
                XtraMessageBox.Show(lcMessage.Substring(3), GetString(5260408), MessageBoxButtons.OK)
                Exit Sub
            End If

            ' On success the message is shown, and the record table and combos are reloaded before
            ' any record is reselected.
            XtraMessageBox.Show(lcMessage.Substring(3), GetString(5260408), MessageBoxButtons.OK)
            rcHolAssign()
            fillCCombo()
            ' Defaults to the first row's code. It is replaced for two of the actions below and
            ' then used to refill the grid.
            Dim lcShownCode As String = dtDepositoryMast.Rows(0)(GetString(5260457)).ToString
            If pcDataAction = GetString(68899) Then
                FillMasterFields(CStr(dtDepositoryMast.Rows(0)(GetString(5260457))), CStr(dtDepositoryMast.Rows(0)(GetString(808375))))
            ElseIf pcDataAction = GetString(149407) Then
                ' Reshows the row at pnCurrentRow and keeps the navigator on it. This relies on
                ' the reloaded table still holding the edited record at that index.
                FillMasterFields(CStr(dtDepositoryMast.Rows(pnCurrentRow)(GetString(5260457))), CStr(dtDepositoryMast.Rows(pnCurrentRow)(GetString(808375))))
                dnFillDisplay.Position = pnCurrentRow
                lcShownCode = CStr(dtDepositoryMast.Rows(pnCurrentRow)(GetString(5260457)))
            ElseIf pcDataAction = GetString(135876) Then
                ' Reloads the fields from the internal code box and the firm combo's value, then
                ' shows the first firm row's name in the combo.
                FillMasterFields(ctxtInternalCode.Text, CmbFirmName.EditValue)
                lcShownCode = ctxtInternalCode.Text
                CmbFirmName.Text = dtFirmName.Rows(0)(GetString(968118)).ToString
            End If
            ' Returns the form to browse mode: toolbar, controls, navigator and grid are
            ' re-enabled, pcDataAction is reset, and the firm grid becomes read-only.
            LD_EnableDisableToolBar(LDBarManager, GetString(71280))
            LD_EnableChange(Me)
            dnFillDisplay.Enabled = True
            grConDepository.Enabled = True
            pcDataAction = GetString(68896)
            FillCategoryGrid(lcShownCode)
            grVwFirmName.OptionsBehavior.Editable = False
        Catch ex As Exception
            ' Closes the wait form as well, because the failure may have happened while it was
            ' still shown.
            WaitForm.Instance(GetString(1213146), Nothing) = False
            ShowError(ex, Me)
        End Try
    End Sub
    Private Sub frmLDShelfMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Exit on Escape key press.
            If e.KeyCode = Keys.Escape Then
                ' Escape goes through the same exit routine as the toolbar. Any exception is shown
                ' rather than raised.
                cmdExit_Click()
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
    Private Sub frmLDDepositoryMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Places the form at the top-left and builds the toolbar from eight caption strings
            ' before setting the initial enabled state.
            Me.Top = 0
            Me.Left = 0
            Dim pcMenuBarDis As New ArrayList
            pcMenuBarDis.Add(GetString(1331368))
            pcMenuBarDis.Add(GetString(1331381))
            pcMenuBarDis.Add(GetString(1331417))
            pcMenuBarDis.Add(GetString(1331436))
            pcMenuBarDis.Add(GetString(1897656))
            pcMenuBarDis.Add(GetString(1897673))
            pcMenuBarDis.Add(GetString(1897688))
            pcMenuBarDis.Add(GetString(1897707))

            LD_ToolBar(Me, LDBarManager, MainBar, pcMenuBarDis)
            LD_EnableChange(Me)
            LD_EnableDisableToolBar(LDBarManager, GetString(71280))
            rcHolAssign()
            ctxtInternalCode.Dispose()
            grConFirmName.DataSource = Nothing
            fillfirmname()
            ' Reads row 0 of dtDepositoryMast. An empty table throws here, and the Catch shows the
            ' error, skipping the remaining setup.
            FillCategoryGrid(CStr(dtDepositoryMast.Rows(0)(GetString(5260457))))
            fillCCombo()
            ' The combo and default view are set after the grid fill, so they are only reached
            ' when the table holds at least one row.
            SetDefaultView()
            WaitForm.Instance(GetString(1213146), Nothing) = False
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub


End Class

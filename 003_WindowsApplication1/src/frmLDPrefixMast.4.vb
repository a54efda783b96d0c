' Keeps firm prefix-number records on a DevExpress form. A data navigator, grid clicks or keys,
' and a help browse dialog each pick a record and pass its values to FillControls. Saving checks
' the mandatory fields, asks for confirmation and sends a list of column assignments to
' ExecuteInsertQuery. ClearControls then reloads the grid and shows either the values just saved
' or the navigator's row. While msUpdatemode is EDIT or QUERY, grid selection is ignored, and
' Option Compare Text makes its string tests case-insensitive, so "edit" also matches.
Option Compare Text
Imports System.Windows.Forms
Imports System.Drawing
Imports CCMService.Common
Imports DevExpress.XtraEditors
Partial Public Class frmLDPrefixMast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Table behind the navigator; columns 0 to 3 of a row go to FillControls, and its row count
    ''' bounds navigation.
    ''' </summary>
    Private dtPrefixNumber As System.Data.DataTable
    Private goEnter As LDcommonFunctions
    Private mbEditClicked As Boolean
    ''' <summary>
    ''' Empty, "EDIT" or "QUERY"; it sets the wait text and whether values are remembered after a
    ''' save, and it blocks grid selection.
    ''' </summary>
    Private msUpdatemode As String
    ''' <summary>
    ''' Values remembered after a save outside EDIT mode; ClearControls re-displays them only when
    ''' exchange, book type and settlement are all non-empty.
    ''' </summary>
    Private pcPreviouschoosedExchange As String
    Private pnPreviouschoosedbookTypeEdittvalue As String
    ''' <summary>
    ''' ClearControls stores the navigator position here before FillGrid and restores it afterwards.
    ''' </summary>
    Private pcPosition As Integer
    Private pcPreviouschoosedFirmnumber As String
    Private pcPreviouschoosedSettlement As String

    Private Sub dnFillDisplay_ButtonClick(buttonSender As Object, buttonEventArgs As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        'Get navigator position and the clicked button from trapped event args 

        'Reset position to corresponding record number 
        Try

            ' This local hides the field of the same name, so navigation here leaves the field
            ' unchanged.
            Dim pcPosition As Integer
            Dim pcButtonClick As String

            Dim dnButton As DevExpress.XtraEditors.NavigatorButtonClickEventArgs
            dnButton = buttonEventArgs
            pcPosition = Me.dnFillDisplay.Position
            pcButtonClick = dnButton.Button.ButtonType.ToString

            ' The button type name is compared as text; at position 3, "Next" gives 4 and "Prev"
            ' gives 2, and any other button keeps the current position.
            Select Case pcButtonClick
                Case "First"
                    pcPosition = 0
                Case "Last"
                    pcPosition = Me.dtPrefixNumber.Rows.Count - 1
                Case "Next"
                    pcPosition = pcPosition + 1
                Case "Prev"
                    pcPosition = pcPosition - 1
            End Select
            ' Marks the shown record as coming from the navigator rather than from the firm grid.
            mbEditClicked = False
            ' With 5 rows, "Next" from position 4 gives 5 and "Prev" from 0 gives -1; both fail
            ' this range check, so the display stays as it was.
            If pcPosition >= 0 And pcPosition <= Me.dtPrefixNumber.Rows.Count - 1 Then

                'Fill The Edit Controls
                FillControls(Me.dtPrefixNumber.Rows(pcPosition).Item(0).ToString, Me.dtPrefixNumber.Rows(pcPosition).Item(1).ToString, Me.dtPrefixNumber.Rows(pcPosition).Item(2).ToString, Me.dtPrefixNumber.Rows(pcPosition).Item(3).ToString)
            End If
        Catch Exp As Exception
            ShowErrorMessage(Exp, Me)
        End Try

    End Sub
    Private Sub btnSave_Click() Handles Me.SaveClicked

        Try

                ' Checks run in order; the first empty field shows its message, takes focus and
                ' exits, so later fields are not checked.
                If ccboFirmnumber.Text = String.Empty Then
                    Dim rs As DialogResult = XtraMessageBox.Show("Firm Number is a Mandatory Field", gsProjectName + " - " + Me.Text, MessageBoxButtons.OK) : Me.ccboFirmnumber.Focus() : Exit Sub
                ElseIf leexchange.Text.ToString.Trim = "" Then
                    Dim rs As DialogResult = XtraMessageBox.Show("Exchange is a Mandatory Field", gsProjectName + " - " + Me.Text, MessageBoxButtons.OK)
                    Me.leexchange.Focus() : Exit Sub
                ElseIf leBookType.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show(ValidationMessages.CDSREMBookType, gsProjectName + " - " + Me.Text, MessageBoxButtons.OK)
                    Me.leBookType.Focus() : Exit Sub
                ElseIf ctxtSettlement.Text.ToString.Trim = "" Then
                    Dim rs As DialogResult = XtraMessageBox.Show("Settlement is a Mandatory Field", gsProjectName + " - " + Me.Text, MessageBoxButtons.OK)
                    Me.ctxtSettlement.Focus() : Exit Sub
                End If
            Dim intmsgwarningflagvalue As String
            ' Yes saves, No leaves the entered values as they are, and Cancel clears the form
            ' without saving.
            intmsgwarningflagvalue = XtraMessageBox.Show("Do you want to Update ...", gsProjectName + " - " + Me.Text, MessageBoxButtons.YesNoCancel)
            If intmsgwarningflagvalue = vbYes Then
                InsertEntityMast()
            ElseIf intmsgwarningflagvalue = vbNo Then
                Exit Sub
            ElseIf intmsgwarningflagvalue = vbCancel Then
                ClearControls()
            End If

        Catch Exp As Exception
            ShowErrorMessage(Exp, Me)
        End Try
    End Sub
    Private Sub InsertEntityMast()
        Dim pcQuery As String
        Try
            ' In EDIT mode the wait form shows no text.
            If msUpdatemode = "EDIT" Then
                WaitForm.Instance("", Me) = True
            Else
                WaitForm.Instance("Inserting a record in DB", Me) = True
            End If

            ' Fragments are added in a fixed order starting with an empty entry. Text values are
            ' trimmed and single quotes doubled, so O'Neil becomes O''Neil. The financial year is
            ' the first four characters of pcFinYear without quotes; a shorter value makes
            ' Substring throw, which the Catch reports.
            Dim oArrayList As New ArrayList

            With oArrayList
                .Add("")
                .Add(" inpre_firmnumber = '" + Me.ccboFirmnumber.Text.ToString.Trim.Replace("'", "''"))
                .Add(" inpre_finyear = " + pcFinYear.Substring(0, 4))
                .Add(" inpre_booktype = '" + msUpdatemode)
                .Add(" inpre_boe     = '" + Me.leexchange.Text.ToString.Trim.Replace("'", "''"))
                .Add("" + Me.leBookType.Text.ToString.Trim.Replace("'", "''"))
                ' Convert.ToString turns a Nothing EditValue into an empty string before quotes
                ' are doubled.
                .Add(" inpre_bookto = '" & Convert.ToString(Me.leBookType.EditValue).Replace("'", "''"))
                .Add(" inpre_stldelimiter = '" + Me.ctxtSettlement.Text.ToString.Trim.Replace("'", "''"))
                .Add(" inpre_billprefix = '" + Me.ctxtBillPrefix.Text.ToString.Trim.Replace("'", "''"))
                .Add(" inpre_delnoteprefix = '" + Me.ctxtDeliveryNote.Text.ToString.Trim.Replace("'", "''"))
                .Add(" inpre_contractprefix = '" + Me.ctxtContractPrefix.Text.ToString.Trim.Replace("'", "''"))
            End With

            ' Hides the wait form before the query runs.
            WaitForm.Instance("", Nothing) = False
            pcQuery = CStr(ExecuteInsertQuery("", oArrayList, gcUserid, pcUserBranch, pcEntityId(0), 1))

            ' The result starts with a two-character status, and "00" means success. On any other
            ' status, the message from character 7 is shown and the method exits before
            ' ClearControls, so the entered values stay for correction.
            If pcQuery.Substring(0, 2) <> "00" Then
                Dim rs As DialogResult = XtraMessageBox.Show(pcQuery.Substring(7), gsProjectName + " - " + Me.Text, MessageBoxButtons.OK) : Exit Sub
            Else
                Dim rs As DialogResult = XtraMessageBox.Show(pcQuery.Substring(2), gsProjectName + " - " + Me.Text, MessageBoxButtons.OK)
                ' In EDIT mode the exchange stays empty, which makes ClearControls show the
                ' navigator's row instead of the saved values.
                pcPreviouschoosedExchange = ""
                If msUpdatemode <> "EDIT" Then
                    pcPreviouschoosedExchange = leexchange.Text.ToString.Trim
                    pnPreviouschoosedbookTypeEdittvalue = Me.leBookType.EditValue
                    pcPreviouschoosedSettlement = ctxtSettlement.Text.ToString.Trim()
                End If
            End If
            'Clear Controls
            ClearControls()
        Catch Exp As Exception
            ShowErrorMessage(Exp, Me)
        End Try
    End Sub
    Private Sub ClearControls()
        Try

            ' Resetting the mode first lets grid selection work again after the reload.
            msUpdatemode = ""

            'Call the ClearControls Procedure
            goEnter.LD_ClearControls(Me)

            'Call the LD_CHANGE Procedure
            goEnter.LD_EnableChange(Me, False)
            ' Toolbar items tagged SAVE are disabled and every other item is enabled, which
            ' returns the menu to browse state.
            For Each oitem In brMainMenu.Items
                If oitem.Tag = "SAVE" Then
                    oitem.Enabled = False
                Else
                    oitem.Enabled = True
                End If
            Next

            ' Keeps the position across FillGrid and SetInitialValues so the same row stays
            ' current after the reload.
            pcPosition = Me.dnFillDisplay.Position

            'Fill the Grid
            FillGrid()
            SetInitialValues()
            Me.dnFillDisplay.Position = Me.pcPosition
            Me.dnFillDisplay.Enabled = True

            ' If any remembered value is empty, the navigator's current row is shown, but only
            ' when the table has rows; otherwise the remembered values are shown.
            If Me.pcPreviouschoosedExchange = "" Or Me.pnPreviouschoosedbookTypeEdittvalue = "" Or Me.pcPreviouschoosedSettlement = "" Then
                If Me.dtPrefixNumber.Rows.Count > 0 Then
                    FillControls(Me.dtPrefixNumber.Rows(Me.dnFillDisplay.Position).Item(0).ToString, Me.dtPrefixNumber.Rows(Me.dnFillDisplay.Position).Item(1).ToString, Me.dtPrefixNumber.Rows(Me.dnFillDisplay.Position).Item(2).ToString, Me.dtPrefixNumber.Rows(Me.dnFillDisplay.Position).Item(3).ToString)
                End If
            Else
                FillControls(Me.pcPreviouschoosedFirmnumber, Me.pcPreviouschoosedExchange, Me.pnPreviouschoosedbookTypeEdittvalue, Me.pcPreviouschoosedSettlement)
            End If
            ' Hides the firm combo and makes the firm grid read-only again.
            Me.ccboFirmnumber.Visible = False
            Me.grvwFirmDetail.OptionsBehavior.Editable = False

        Catch Exp As Exception
            ShowErrorMessage(Exp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Ignored in EDIT or QUERY mode. It passes the focused row's Sr.Number together with the
    ''' current exchange, book type and settlement, so only the firm part of the display changes.
    ''' </summary>
    Private Sub grvwFirmDetail_RowCellClick(sender As System.Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs)
        Try

            If msUpdatemode = "EDIT" Or msUpdatemode = "QUERY" Then
                Exit Sub
            End If
            mbEditClicked = True
            FillControls(Me.grvwFirmDetail.GetRowCellValue(Me.grvwFirmDetail.FocusedRowHandle, "Sr.Number"), Me.leexchange.Text, Me.leBookType.EditValue, Me.ctxtSettlement.Text.ToString.Trim)

        Catch Exp As Exception
            ShowErrorMessage(Exp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same logic as the grid's RowCellClick, so moving through rows with the keyboard updates the
    ''' display like a click does.
    ''' </summary>
    Private Sub grvwPrefixNumber_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles grvwPrefixNumber.KeyDown
        Try
            If msUpdatemode <> "EDIT" And msUpdatemode <> "QUERY" Then
                Dim pnFocusedRowHandle As Integer
                pnFocusedRowHandle = Me.grvwPrefixNumber.FocusedRowHandle
                ' A negative handle means no data row is focused, so nothing is shown.
                If pnFocusedRowHandle < 0 Then Exit Sub
                If Me.grvwPrefixNumber.GetRowCellValue(pnFocusedRowHandle, "Prefix Number").ToString.Trim <> "" Then
                    FillControls(Me.grvwPrefixNumber.GetRowCellValue(pnFocusedRowHandle, "Sr.Number"), Me.grvwPrefixNumber.GetRowCellValue(pnFocusedRowHandle, "Prefix Number"), Me.grvwPrefixNumber.GetRowCellValue(pnFocusedRowHandle, "Period"), Me.grvwPrefixNumber.GetRowCellValue(pnFocusedRowHandle, "Tax Type"))
                    ' Keeps the navigator in step with the grid so the First, Prev, Next and Last
                    ' buttons continue from this row.
                    Me.dnFillDisplay.Position = pnFocusedRowHandle
                Else
                    Exit Sub
                End If

            End If

        Catch Exp As Exception
            ShowErrorMessage(Exp, Me)
        End Try
    End Sub
    Private Sub grvwPrefixNumber_RowCellClick(sender As System.Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwPrefixNumber.RowCellClick
        Try
            ' Ignores rows whose Prefix Number is blank and any selection made while in EDIT or
            ' QUERY mode.
            If msUpdatemode <> "EDIT" And msUpdatemode <> "QUERY" Then
                Dim mFocusedrowhandle As Integer
                mFocusedrowhandle = Me.grvwPrefixNumber.FocusedRowHandle
                If mFocusedrowhandle < 0 Then
                    Exit Sub
                End If
                If Me.grvwPrefixNumber.GetRowCellValue(mFocusedrowhandle, "Prefix Number").ToString.Trim <> "" Then
                    FillControls(Me.grvwPrefixNumber.GetRowCellValue(mFocusedrowhandle, "Sr.Number"), Me.grvwPrefixNumber.GetRowCellValue(mFocusedrowhandle, "Prefix Number"), Me.grvwPrefixNumber.GetRowCellValue(mFocusedrowhandle, "Period"), Me.grvwPrefixNumber.GetRowCellValue(mFocusedrowhandle, "Tax Type"))
                    Me.dnFillDisplay.Position = mFocusedrowhandle
                Else
                    Exit Sub
                End If
            End If

        Catch Exp As Exception
            ShowErrorMessage(Exp, Me)
        End Try
    End Sub
    Private Sub ceHelp_Click() Handles Me.HelpClicked
        Dim coBrowseHelp As New FrmCommonBrowse
        Try
            Dim gsSQLQuery As String

            'Enter the Query For populating the Help Browse
            gsSQLQuery = ""
            ' Builds a one-column query whose quoted alias contains a pipe, for the browse
            ' dialog's grid.
            gsSQLQuery &= "Select " & ControlChars.Quote
            gsSQLQuery &= "Contract Prefix|" & ControlChars.Quote
            gsSQLQuery &= " from ZENSATRO.INSUST_SRCMMOD_PREFIXNO"
            ' For the ODP data access type, the text gets a random Rnd value appended. It is
            ' logged, encrypted with EncryptSql, and logged again before it is handed to the
            ' dialog.
            If SrcmCCMDBDAOType = "ODP" Then

                '==== Encryption ========================

                pcRndmValue = CStr(Rnd())
                gsSQLQuery = gsSQLQuery & "" & pcRndmValue
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Section, "Query Data Before encrypt " + gsSQLQuery)
                gsSQLQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(gsSQLQuery, "PROD")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Section, "Query Data After encrypt " + gsSQLQuery)
            End If

            coBrowseHelp.pcBrowseInputString = "~||ld_conforder||500|9800|400|6000|200|"
            coBrowseHelp.pcBrowFormCap = Me.Text
            coBrowseHelp.Width = 600
            coBrowseHelp.grvwBrowse.OptionsView.ColumnAutoWidth = False

            coBrowseHelp.pcBrowQuery = gsSQLQuery

            coBrowseHelp.grvwBrowse.OptionsView.ShowAutoFilterRow = True

            coBrowseHelp.StartPosition = FormStartPosition.Manual
            coBrowseHelp.Location = New Point(200, 200)
            ' Allows the dialog to return several values, which are joined in pcBrowRetString.
            coBrowseHelp.mbmultivalue = True

            coBrowseHelp.ShowDialog(Me)

            ' An empty return means nothing was chosen, so the display is left unchanged.
            If coBrowseHelp.pcBrowRetString = String.Empty Then
                Exit Sub
            End If

            Dim strBrowretstring As String()
            ' The return is split on "~||~" and the first four parts go to FillControls. Split
            ' always yields at least one element, so a return with fewer than four parts raises an
            ' index error, which the Catch reports.
            strBrowretstring = Split(coBrowseHelp.pcBrowRetString, "~||~", -1, CompareMethod.Text)
            If strBrowretstring.Count > 0 Then
                FillControls(strBrowretstring(0), strBrowretstring(1), strBrowretstring(2), strBrowretstring(3))
            End If
            ' Moves the navigator to the position reported by the dialog so later navigation
            ' starts from the chosen record.
            Me.dnFillDisplay.Position = coBrowseHelp.pnNetPosition

        Catch Exp As Exception
            ShowErrorMessage(Exp, Me)
        Finally
            ' The dialog is disposed here on every path, including the early Exit Sub.
            coBrowseHelp.Dispose()
        End Try
    End Sub
End Class

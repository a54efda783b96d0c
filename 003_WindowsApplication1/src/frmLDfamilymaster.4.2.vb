' Backs a family master screen whose records belong to a firm, using validation handlers, lookup
' loaders and toolbar-driven mode changes. The mode flag mcUact gates most handlers: empty means
' no add or edit is under way, "I" is set when entering add mode, "R" skips the family code check,
' and "I"/"U" stop grid key navigation. Validating the firm fills the exchange segment grid and
' then reloads the branch lookup filtered to that firm. Browse and Excel export both run the query
' from GetBrowseQuery. Option Compare Text makes every string "=" in this file case-insensitive,
' including the mode and menu-name checks.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils.Controls
Partial Public Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs after a firm is picked. It loads that firm's exchange segments into the segment grid,
    ''' then rebuilds the branch lookup so only that firm's branches are offered.
    ''' </summary>
    Private Sub leldfirmname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldfirmname.Validated
        Dim lccustgrid As String
        Dim lcsearch As String
        If mcUact = "" Then
            Exit Sub
        End If
        Try
            ' The sender is late-bound, and Or evaluates both sides, so both the displayed text
            ' and the edit value must be non-blank. An exception here is caught below.
            If sender.text.trim = "" Or sender.editvalue.trim = "" Then
                XtraMessageBox.Show("Firm code can not be blank ", "ZENSATRO - " & Text)
                sender.Focus()
                Exit Sub
            End If


            lccustgrid = ""
            lcsearch = ""


            lccustgrid = ""
            ' decode maps equider 'E' to the cash label, 'L' to the lending-borrowing label and
            ' any other code to the derivatives label. Because 'O' rows are filtered out, a firm
            ' with rows E and F shows "Cash Segment" and "Derivatives Segment". CFLAG is fixed at
            ' 'Y', and the two date columns come back as empty strings.
            lccustgrid = lccustgrid & "select distinct ldbo.exchgroup.code as ""CEXCHANGE"", decode(ldbo.exchgroup.equider,'E','Cash Segment','L','Lending-Borrowing','Derivatives Segment') as ""CSEGMENTACTIVATED"" , "
            lccustgrid = lccustgrid & "'Y' as ""CFLAG"", '' AS ""DAGREEMENTDATE"", '' AS ""DCLOSUREDATE""  from ldbo.exchgroup@cmldlink "
            ' Quotes are doubled so a value such as A'B becomes A''B inside the SQL literal.
            lccustgrid = lccustgrid & "where ldbo.exchgroup.firmnumber = '" & Convert.ToString(leldfirmname.EditValue).Replace("'", "''") & "' and ldbo.exchgroup.Equider <>'O' "
            lccustgrid = lccustgrid & "order by ldbo.exchgroup.code "

            Dim dtfirmname As DataTable


            ' Runs through the shared data helper with the global user, password and first
            ' connection string; the search argument is left empty.
            dtfirmname = LD_DataTable(lccustgrid, gcUserId, gcUserPass, gcDataString(0), lcsearch)

            ' When the firm has no segments, the grid is bound to the empty result.
            If dtfirmname.Rows.Count > 0 Then

                grconldsegmentinformation.DataSource = dtfirmname.DefaultView
            Else
                grconldsegmentinformation.DataSource = dtfirmname.DefaultView
            End If

            ' Calls the branch loader directly. Now that a firm is set, it takes its filtered
            ' branch.
            lebranchcode_HandleCreated(sender, e)

            dtfirmname = Nothing
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Fills the branch lookup. When the handle is created with no firm chosen, a Nothing or empty
    ''' edit value compares equal to "" and all distinct branch codes load; after firm validation,
    ''' only that firm's codes load.
    ''' </summary>
    Private Sub lebranchcode_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lebranchcode.HandleCreated
        Dim lccustgrid As String = ""
        Dim lcsearch As String = ""
        Try
            If Me.leldfirmname.EditValue = "" Then
                lccustgrid = lccustgrid & "Select  distinct ldbo.branchho.BRANCHCODE as ""BRCODE"" "
                lccustgrid = lccustgrid & "from ldbo.branchho@cmldlink order by ldbo.branchho.BRANCHCODE "
            Else

                lccustgrid = lccustgrid & "Select ldbo.branchho.BRANCHCODE as ""BRCODE"" "
                lccustgrid = lccustgrid & "from ldbo.branchho@cmldlink "
                lccustgrid = lccustgrid & "where ldbo.branchho.firmnumber='" & Convert.ToString(Me.leldfirmname.EditValue).Replace("'", "''") & "' "
                lccustgrid = lccustgrid & "order by ldbo.branchho.BRANCHCODE "
            End If

            ' The lookup uses AutoComplete search with ShowDropDown.Never, so typed text completes
            ' against the branch list without the popup opening by itself.
            With lebranchcode.Properties
                ' setting datasource
                .DataSource = LD_DataTable(lccustgrid, gcUserId, gcUserPass, gcDataString(0), lcsearch).DefaultView
                .SearchMode = SearchMode.AutoComplete

                .ShowDropDown = ShowDropDown.Never
                .ShowPopupShadow = False
                ' creating view
                If (.Columns.Count = 0) Then
                    .Columns.Add(New LookUpColumnInfo("BRCODE", 20, "Branch Code"))
                End If
                ' setting displaymember and valuemember
                .DisplayMember = "BRCODE"
                .ValueMember = "BRCODE"
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Requires a family code and rejects one already stored in famaccts for the selected firm. It
    ''' is skipped when no action is active, in "R" mode, or when the code box is disabled.
    ''' </summary>
    Private Sub ctxtfamilycode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtfamilycode.Validating
        Dim lcSelectQry As String
        Dim lcvalidate As ClsValidate
        Dim lccheck As String
        If mcUact = "" Or mcUact = "R" Then
            Exit Sub
        End If

        If ctxtfamilycode.Enabled = False Then
            Exit Sub
        End If

        Try
            If sender.text.trim = "" Then
                XtraMessageBox.Show("Family code can not be blank ", "ZENSATRO - " & Text)
                Me.ctxtfamilycode.Focus()
                e.Cancel = True
            End If

            ' Both the typed code and the firm value have their quotes doubled before being placed
            ' in the query.
            lcSelectQry = "Select famaccts.oowncode from ldbo.famaccts@cmldlink where famaccts.oowncode='" & ctxtfamilycode.Text.Trim.Replace("'", "''") & "' and famaccts.firmnumber='" & Convert.ToString(Me.leldfirmname.EditValue).Replace("'", "''") & "' "
            lcvalidate = New ClsValidate()
            ' GetRecord returns a string; any non-blank result means a matching row exists. The
            ' box is cleared and e.Cancel is set, so focus stays until a new code is typed.
            lccheck = lcvalidate.GetRecord(lcSelectQry)
            If lccheck.Trim <> "" Then
                XtraMessageBox.Show("Family code already exists in LD Firm " & Me.leldfirmname.EditValue, "ZENSATRO - " & Text)
                Me.ctxtfamilycode.Text = ""
                Me.ctxtfamilycode.Focus()
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' A blank family name cancels validation, holding focus in the name box.
    ''' </summary>
    Private Sub ctxtfamilyname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtfamilyname.Validating
        If mcUact = "" Then
            Exit Sub
        End If

        Try
            If sender.text.trim = "" Then
                XtraMessageBox.Show("Family name can not be blank ", "ZENSATRO - " & Text)
                Me.ctxtfamilyname.Focus()
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ctxtfamilyadd3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtfamilyadd3.Validating

        Try
            If mcUact = "" Then
                Exit Sub
            End If
            If Me.ctxtfamilyadd3.Text.ToString.Trim <> "" Then
                If Me.ctxtfamilyadd1.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Address Line 1 can not be left blank", "ZENSATRO - " & Text, Windows.Forms.MessageBoxButtons.OK)
                    Me.ctxtfamilyadd1.Focus()
                    Exit Sub
                ElseIf Me.ctxtfamilyadd2.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Address Line 2 can not be left blank", "ZENSATRO - " & Text, Windows.Forms.MessageBoxButtons.OK)
                    Me.ctxtfamilyadd2.Focus()
                    Exit Sub
                End If
            End If

            Exit Sub
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ctxtfamilyadd1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtfamilyadd1.Validating
        Try
            If mcUact = "" Then
                Exit Sub
            End If
            If Me.ctxtfamilyadd2.Text.ToString.Trim <> "" Then
                If Me.ctxtfamilyadd1.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Address Line 1 can not be left blank", "ZENSATRO - " & Text, Windows.Forms.MessageBoxButtons.OK)
                    Me.ctxtfamilyadd1.Focus()
                    Exit Sub
                End If
            End If
            Exit Sub
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtfamilyadd2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtfamilyadd2.Validating

        Try
            If mcUact = "" Then
                Exit Sub
            End If
            If Me.ctxtfamilyadd2.Text.ToString.Trim <> "" Then
                If Me.ctxtfamilyadd1.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Address Line 1 can not be left blank", "ZENSATRO - " & Text, Windows.Forms.MessageBoxButtons.OK)
                    Me.ctxtfamilyadd1.Focus()
                    Exit Sub
                End If
            End If
            Exit Sub
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' An empty email passes. Any other text is judged by LD_EmailCheck with False as its second
    ''' argument; a failure refocuses the box without cancelling validation.
    ''' </summary>
    Private Sub ctxtEmailID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtEmailID.Validating
        If mcUact = "" Then
            Exit Sub
        End If
        Dim lcEmailCheck As New LDcommonFunctions
        Try

            If ctxtEmailID.Text <> "" Then
                If lcEmailCheck.LD_EmailCheck(ctxtEmailID.Text, False) = False Then
                    XtraMessageBox.Show("Enter Correct Email-Id", "ZENSATRO -  Email validation", Windows.Forms.MessageBoxButtons.OK)
                    Me.ctxtEmailID.Focus()
                    lcEmailCheck = Nothing
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Ignore suppresses the editor's own invalid-value handling, and a tooltip to the left of the
    ''' field is shown instead.
    ''' </summary>
    Private Sub ctxtEmailID_InvalidValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles ctxtEmailID.InvalidValue
        e.ExceptionMode = ExceptionMode.Ignore
        If sender.Equals(ctxtEmailID) = True Then
            moccmToolTip.ShowToolTip(ctxtEmailID, "Enter Proper Email Id.", Nothing, ToolTipLocation.LeftCenter, False)
        End If
    End Sub
    ''' <summary>
    ''' Any click on the family grid turns on multi-row selection, and nothing shown here turns it
    ''' off again.
    ''' </summary>
    Private Sub grConfamily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grConfamily.Click
        grVwfamily.OptionsSelection.MultiSelect = True
    End Sub

    ''' <summary>
    ''' In browse mode, each key press resyncs the navigator and the displayed record to the focused
    ''' grid row. In insert or update mode the handler exits so pending edits are not overwritten.
    ''' </summary>
    Private Sub grVwfamily_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwfamily.KeyDown
        Dim lnRow As Integer
        Try
            If mcUact = "I" Or mcUact = "U" Then
                Exit Sub
            End If
            ' The data source row index, not the visible row handle, is used so a sorted or
            ' filtered view still points at the right moDataTable row; its first column is the key
            ' passed to DisplayRecords.
            lnRow = grVwfamily.GetFocusedDataSourceRowIndex
            If lnRow >= 0 Then
                DNFillDisplay.Position = grVwfamily.GetFocusedDataSourceRowIndex
                DisplayRecords(moDataTable.Rows(lnRow).Item(0).ToString, Nothing)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The DPID combo is editable only while the CDSL save box is checked.
    ''' </summary>
    Private Sub chkSaveToCDSL_CheckedChanged(sender As Object, e As EventArgs) Handles chkSaveToCDSL.CheckedChanged
        If Me.chkSaveToCDSL.Checked Then
            Me.ccboDPID.Enabled = True
        Else
            Me.ccboDPID.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Loads the full, unfiltered country list into the domicile lookup, using the same setup as
    ''' the branch lookup.
    ''' </summary>
    Private Sub leDomocile_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leDomocile.HandleCreated
        Dim lccustgrid As String = ""
        Dim lcsearch As String = ""
        Try
            lccustgrid = ""
            lccustgrid = lccustgrid & "SELECT TBLCOUNTRYLOOKUP.CCOUNTRY AS CCOUNTRY FROM TBLCOUNTRYLOOKUP@CMLDLINK"
            With Me.leDomocile.Properties
                ' setting datasource
                .DataSource = LD_DataTable(lccustgrid, gcUserId, gcUserPass, gcDataString(0), lcsearch).DefaultView
                .SearchMode = SearchMode.AutoComplete

                .ShowDropDown = ShowDropDown.Never
                .ShowPopupShadow = False
                ' creating view
                If (Me.leDomocile.Properties.Columns.Count = 0) Then
                    .Columns.Add(New LookUpColumnInfo("CCOUNTRY", 20, "Country"))
                End If
                ' setting displaymember and valuemember
                .DisplayMember = "CCOUNTRY"
                .ValueMember = "CCOUNTRY"
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Puts the form into add mode. If the role check for the add menu fails, nothing changes.
    ''' </summary>
    Private Sub frmLDfamilymaster_frmAdd() Handles Me.frmAdd
        Dim lcMenuName As String

        lcMenuName = "LDFAMILYMASTERADD"
        If Not (Checkrole(lcMenuName, Me.Text)) Then
            Exit Sub
        End If
        Try
            ' clear the controls
            moLdcommFunc.LD_ClearControls(LayoutControl1)
            mcUact = "I"
            moLdcommFunc.LD_EnableChange(LayoutControl1, True)
            grVwfamily.OptionsBehavior.Editable = True

            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
            ' After the toolbar switches to its New state, Refresh and Exit are also disabled.
            ' Name matching is case-insensitive under Option Compare Text.
            For Each lcMenuItemSel As Object In Me.brMainMenu.Items
                If lcMenuItemSel.name = "Refresh" Or lcMenuItemSel.name = "Exit" Then
                    lcMenuItemSel.enabled = False
                End If
            Next
            grVwfamily.OptionsBehavior.Editable = False
            ' The navigator is disabled and focus goes to the firm field, so the firm is validated
            ' first and segments and branches load before other entry.
            Me.DNFillDisplay.Enabled = False
            leldfirmname.Focus()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the same rows the browse dialog lists, through the spreadsheet form.
    ''' </summary>
    Private Sub frmLDfamilymaster_frmExcel() Handles Me.frmExcel
        FrmSpreadSheet.ShowDocument(GetDataTable(GetBrowseQuery), Me, True, Nothing, Nothing, False, True, False)
    End Sub
    ''' <summary>
    ''' Opens the common browse dialog only when the family code box has text; otherwise a message
    ''' is shown instead.
    ''' </summary>
    Private Sub frmLDfamilymaster_frmBrowse() Handles Me.frmBrowse
        Dim lcbrowQuery As String, lcbrowseretstr As String()
        Try
            If Me.ctxtfamilycode.Text.Trim <> "" Then
                Dim objfrm As New FrmCommonBrowse()
                lcbrowQuery = GetBrowseQuery()
                With objfrm
                    .Location = New Point(100, 100)
                    .pcBrowFormCap = "Browse :LD Family Details"
                    ' Six widths, one for each browse column in order.
                    .pcColWidth = "100,200,150,150,150,100"
                    .pcBrowQuery = lcbrowQuery
                    .pcBrowseInputString = "OOWNCODE"
                    .StartPosition = FormStartPosition.Manual
                    .Location = New Point(100, 200)
                    ' With multi-value on, the dialog returns a comma-separated string. For
                    ' "F01,X", DisplayRecords receives "F01" and "X", and the navigator then moves
                    ' to the dialog's pnNetPosition.
                    .mbmultivalue = True
                    .ShowDialog(Me)
                End With
                ' A Nothing return string is treated as a cancelled dialog, and the current record
                ' is kept.
                If objfrm.pcBrowRetString Is Nothing Then
                    Exit Sub
                End If
                lcbrowseretstr = Split(objfrm.pcBrowRetString, ",")
                DisplayRecords(lcbrowseretstr(0), lcbrowseretstr(1))
                DNFillDisplay.Position = objfrm.pnNetPosition
            Else
                XtraMessageBox.Show("Data does not Exists", "ZENSATRO - " & Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class

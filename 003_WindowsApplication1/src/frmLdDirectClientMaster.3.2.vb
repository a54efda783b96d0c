' Maintains direct client records held in remote tables reached through a database link, with a
' record navigator, an all-clients grid, a firm grid and a toolbar. The form-level mode in mcUact
' steers most handlers: "R" is browsing, "I" is add, "U" is edit and "D" is delete. Toolbar clicks
' route to OnAdd, OnEdit or OnDelete, which set the mode and unlock the fields. OnSave then sends
' the fields, the mode and a firm list to one stored procedure, and on success RefreshData reloads
' everything and returns to "R". Option Compare Text makes string comparisons such as the mode and
' item-name checks case-insensitive.
Option Compare Text
Imports LdSchil
Partial Public Class FrmLdDirectClientMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable"

    ' Used For Common Function Like Chnage Enable Disable AutokeyIncrement

#End Region

    Private Sub leMainClientCode_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim loQuery As System.Data.EnumerableRowCollection(Of Object)
            If moDTClinet.Rows.Count > 0 Then
                ' Looks up the main client code in the cached client table and takes the FIBSACCT
                ' value of the matching rows; when no row matches, the name box keeps its previous
                ' text.
                loQuery = From DRow In moDTClinet Where DRow.Item("OOWNCODE") = Me.leMainClientCode.Text Select DRow.Item("FIBSACCT")
                If loQuery.Count > 0 Then
                    cTxtMainClientName.Text = loQuery.First.ToString
                End If

            End If
        Catch ex As System.Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            ' The position is kept as a string and converted with CDbl for arithmetic, so Prev
            ' from position 0 yields "-1".
            Dim curRecNo As String

            curRecNo = dnFillDisplay.Position

            If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.First Then
                curRecNo = 0
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Last Then
                curRecNo = moDtDataNavigtor.Rows.Count - 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Prev Then
                curRecNo = CDbl(curRecNo) - 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Next Then
                curRecNo = CDbl(curRecNo) + 1
            End If

            ' The range check discards moves past either end, so with 5 rows Next from position 4
            ' gives 5 and nothing is displayed.
            If CDbl(curRecNo) >= 0 And CDbl(curRecNo) < moDtDataNavigtor.Rows.Count Then
                DisplayRecord(moDtDataNavigtor.Rows(CInt(curRecNo))("oowncode").ToString())

                ' Passing Nothing as the firm lets GetFirmNumberGrid load the client without a
                ' chosen firm, unlike the grid and search paths, which pass one.
                GetFirmNumberGrid(moDtDataNavigtor.Rows(CInt(curRecNo))("oowncode").ToString(), Nothing)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub grVwAllData_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwAllData.FocusedRowChanged
        Try
            ' Outside add and edit modes only, so moving through the grid while entering a record
            ' does not overwrite the fields being typed.
            If mcUact <> "I" And mcUact <> "U" Then
                ' Negative row handles are skipped, so only data rows load a record.
                If grVwAllData.FocusedRowHandle >= 0 Then
                    DisplayRecord(CStr(grVwAllData.GetRowCellValue(grVwAllData.FocusedRowHandle, "Client Code")))
                    GetFirmNumberGrid(CStr(grVwAllData.GetRowCellValue(grVwAllData.FocusedRowHandle, "Client Code")), CStr(grVwAllData.GetRowCellValue(grVwAllData.FocusedRowHandle, "Firm")))
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub LDBarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            ' Items are matched by name, without regard to case because of Option Compare Text; a
            ' name not listed here does nothing.
            If e.Item.Name = "Add" Then
                OnAdd()
            ElseIf e.Item.Name = "Edit" Then
                OnEdit()
            ElseIf e.Item.Name = "Delete" Then
                OnDelete()
            ElseIf e.Item.Name = "Save" Then
                OnSave()
            ElseIf e.Item.Name = "Excel" Then
                OnExcel()
            ElseIf e.Item.Name = "Browse" Then
                OnBrowse()
            ElseIf e.Item.Name = "Find" Then
                OnFind()
            ElseIf e.Item.Name = "Exit" Then
                OnClose()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub leMainClientCode_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        GetMainClientCode()
    End Sub
    Private Sub leDpId_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles leDpId.ButtonClick
        GetDpID()
    End Sub
    Private Sub cTxtClientCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtClientCode.Validating
        Try
            Dim lcQuery As String

            ' The duplicate check runs in every mode except browsing "R"; the typed code has its
            ' single quotes doubled so it stays inside the SQL string literal.
            If mcUact <> "R" Then
                lcQuery = ""
                Dim lcStr As String = ""
                Dim loDt As New DataTable
                lcQuery = " select DIRECTCLIENT.OOWNCODE from DIRECTCLIENT@CMLDLINK where DIRECTCLIENT.OOWNCODE='" & cTxtClientCode.Text.Replace("'", "''") & "'"
                loDt = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcStr)

                ' Any returned row means the code already exists: the tooltip is shown and
                ' cancelling keeps focus in the box until the code is changed.
                If loDt.Rows.Count > 0 Then
                    moccmTooltip.ShowToolTip(cTxtClientCode, "Duplicate Direct Client Code", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub grConAllData_Invalidated(sender As Object, e As System.Windows.Forms.InvalidateEventArgs) Handles grConAllData.Invalidated
        Try
            ' Keeps focus on the all-data grid while browsing; in add or edit mode focus is left
            ' where the user put it.
            If mcUact <> "I" And mcUact <> "U" Then
                Me.grConAllData.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    Private Sub chkCmbFirm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles chkCmbFirm.KeyDown
        Try
            ' Space opens the firm checklist popup from the keyboard.
            If e.KeyCode = Keys.Space Then
                chkCmbFirm.ShowPopup()
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    Private Sub cTxtDpCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtDpCode.Validating
        Try
            ' Only the length is checked: 7 characters are rejected, while 8 or more pass.
            If cTxtDpCode.Text.Length < 8 Then
                moccmTooltip.ShowToolTip(cTxtDpCode, "Dp Code hould be 8 Digit long", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub grVwFirm_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwFirm.FocusedRowChanged
        Try
            If Me.grVwFirm.FocusedRowHandle >= 0 Then
                ' Only a ticked firm row (Select = 1) copies its firm name into the combo text.
                If Me.grVwFirm.GetRowCellValue(Me.grVwFirm.FocusedRowHandle, "Select") = 1 Then
                    Me.chkCmbFirm.Text = CStr(Me.grVwFirm.GetRowCellValue(Me.grVwFirm.FocusedRowHandle, "Firm"))
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    Private Sub OnSave()
        Dim lcFirmNumber As String
        Dim lcResult As String
        Dim loParam As ArrayList
        Dim liRow As Integer
        Try
            lcFirmNumber = ""
            ' Sets the focused handle to RowCount, one past the last data row index, before the
            ' Select cells are read.
            grVwFirm.FocusedRowHandle = grVwFirm.RowCount
            For liRow = 0 To grVwFirm.RowCount - 1
                ' Builds a comma-terminated list of ticked firm numbers, e.g. ticked firms 3 and 5
                ' give "3,5,"; with none ticked it stays empty.
                If grVwFirm.GetRowCellValue(liRow, "Select") = 1 Then
                    lcFirmNumber = lcFirmNumber & grVwFirm.GetRowCellValue(liRow, "FirmNumber").ToString() & ","
                End If
            Next
            If mcUact <> "D" Then
                WaitForm.Instance("Saving...", Me) = True
            Else
                WaitForm.Instance("Deleting...", Me) = True
            End If
            loParam = New ArrayList
            With loParam
                ' Each parameter is a "name¥flag¥type¥value" string; oResult is the only one
                ' flagged O and carries no value, while the rest are flagged I.
                .Add("oResult¥O¥C¥")
                If mcUact = "I" Then
                    ' On insert the firms come from the checked combo rather than the grid, e.g.
                    ' an EditValue of "3, 5" becomes "3,5," to match the grid-built format.
                    .Add("icfirmnumber¥I¥C¥" & chkCmbFirm.EditValue.ToString().Replace(", ", ",") & ",")
                Else
                    .Add("icfirmnumber¥I¥C¥" & lcFirmNumber)
                End If
                .Add("icclientcode¥I¥C¥" & cTxtClientCode.Text)
                .Add("icclientname¥I¥C¥" & cTxtClientName.Text)
                .Add("icdpcode¥I¥C¥" & cTxtDpCode.Text)
                .Add("icdpid¥I¥C¥" & leDpId.Text)
                .Add("icmainclientcode¥I¥C¥" & leMainClientCode.Text)
                .Add("icuact¥I¥C¥" & mcUact)
            End With
            lcResult = ""
            ' The procedure result is read back as a string whose first two characters are a
            ' status code and whose text after the first three is a message.
            lcResult = CStr(ModDataCall.LD_ExecProcedure("ZENSATRO.sp_directclientmaster", loParam, gcUserId, gcUserPass, gcDataString(0), 1))
            WaitForm.Instance("Loading...", Nothing) = False
            ' Any status other than "99" shows the message and leaves the mode and fields as they
            ' were, so the user can correct them and save again.
            If lcResult.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcResult.Substring(3), "ZENSATRO -Direct Client Master")
                Exit Sub
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(lcResult.Substring(3), "ZENSATRO -Direct Client Master")
            ' Only a "99" result reloads the data and returns the form to browse mode.
            RefreshData()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub OnAdd()
        Dim loItem As Object
        Try
            If Checkrole("LdDirectClientMastAdd", " ") Then
                mcUact = "I"
                ' The navigator and the Exit item are disabled while adding, so the only way out
                ' is Save.
                dnFillDisplay.Enabled = False
                For Each loItem In LDBarManager.Items
                    If loItem.name = "Exit" Then
                        loItem.enabled = False
                    End If
                Next
                ' Loads the firm list before the fields are enabled and cleared, so the firm combo
                ' has choices when it gets focus.
                GetAllFirmNumber()
                moLDCommonFunction.LD_EnableChange(Me, True)
                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "New")
                chkCmbFirm.Text = ""
                cTxtClientCode.Text = ""
                cTxtClientName.Text = ""
                cTxtDpCode.Text = ""
                leDpId.Text = ""
                leMainClientCode.Text = ""
                chkCmbFirm.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub OnDelete()
        Dim lcAnswer As String
        Try
            If Checkrole("LdDirectClientMastDel", " ") Then
                ' After a No answer below stores 7 here, a Delete click skips the question and
                ' saves a delete for the firms ticked in the firm grid.
                If lcDeleteRow = "7" Then
                    mcUact = "D"
                    OnSave()
                    Exit Sub
                End If
                lcAnswer = DevExpress.XtraEditors.XtraMessageBox.Show("Do You want to Delete this Record from all firms?", "ZENSATRO -Direct Client Master", MessageBoxButtons.YesNoCancel)
                ' The stored answer is compared against the numeric DialogResult values: 6 is Yes,
                ' 7 is No and 2 is Cancel.
                If lcAnswer = 6 Then
                    ' Yes deletes through OnSave in "D" mode; its firm list comes from the ticked
                    ' firm-grid rows, because only insert uses the combo.
                    mcUact = "D"
                    OnSave()
                ElseIf lcAnswer = 7 Then
                    lcDeleteRow = lcAnswer
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Select Firm From FirmGrid", "ZENSATRO -Direct Client Master", MessageBoxButtons.OK) = System.Windows.Forms.DialogResult.OK Then
                        ' No makes the firm grid editable and rebinds it to the full firm table,
                        ' so the user can tick the firms to delete from.
                        grVwFirm.OptionsBehavior.Editable = True
                        grConFirm.DataSource = moDTFirmNumber
                    Else
                        Exit Sub
                    End If
                ElseIf lcAnswer = 2 Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub OnEdit()
        Dim loItem As Object
        Try
            If Checkrole("LdDirectClientMastEdit", " ") Then
                mcUact = "U"
                moLDCommonFunction.LD_EnableChange(Me, True)
                dnFillDisplay.Enabled = False
                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Edit")
                grVwFirm.OptionsBehavior.Editable = True
                ' The client code and firm stay locked while editing; changes to firms are made by
                ' ticking rows in the now editable firm grid.
                cTxtClientCode.Enabled = False
                chkCmbFirm.Enabled = False
                For Each loItem In LDBarManager.Items
                    If loItem.name = "Exit" Then
                        loItem.enabled = False
                    End If
                Next
                cTxtClientName.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub OnExcel()
        Try
            FrmSpreadSheet.ShowDocument(grVwAllData, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub OnBrowse()
        Dim lcQuery As String
        Dim lcValues() As String
        Dim loBrowse As FrmCommonBrowse
        Try
            lcQuery = ""
            loBrowse = New FrmCommonBrowse
            lcQuery += " select directclientsinfo.firmnumber as ""FirmName"", directclientsinfo.oowncode   as ""Client Code"", directclientsinfo.fibsacct   as ""ClientName"", directclientsinfo.subcode    as ""Main Client Code"", directclientsinfo.dpcode     as ""DP Code"", directclientsinfo.dpid       as ""Client Dp Id"" from ldbo.directclientsinfo@cmldlink order by oowncode"
            With loBrowse
                .pcBrowFormCap = " Browse : Direct Client Master Details"
                .pcBrowQuery = lcQuery
                .Width = 300
                .mbmultivalue = True
                .ShowDialog()
            End With
            ' The returned row is comma-separated in the query's column order, so index 0 is the
            ' firm and index 1 is the client code.
            lcValues = Split(loBrowse.pcBrowRetString, ",")
            ' An empty return string means the dialog closed without a choice, and the current
            ' record stays on screen.
            If loBrowse.pcBrowRetString <> "" Then
                DisplayRecord(lcValues(1))
                GetFirmNumberGrid(lcValues(1), lcValues(0))
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub OnFind()
        Dim lcQuery As String
        Dim lcValues() As String
        Dim loSearch As frmCommonSearch
        Try
            lcQuery = ""
            loSearch = New frmCommonSearch
            lcQuery += " select directclientsinfo.oowncode as ""ClientCode"", directclientsinfo.firmnumber as ""FirmName"", directclientsinfo.subcode as ""MainClientCode"" from ldbo.directclientsinfo@cmldlink"
            With loSearch
                .pcSearchFormCap = " Find : Direct Client Master "
                .SearchSQL = lcQuery
                ' Each searchable field is an alias and a column joined by "§", with pairs
                ' separated by "¥".
                .SearchFiledsList = "ClientCode§directclientsinfo.oowncode¥FirmName§directclientsinfo.firmnumber¥MainClientCode§directclientsinfo.subcode"
                .ShowDialog()
            End With
            ' The search return is split on "¥": index 0 is the client code and index 1 is the
            ' firm, in the order the query selects them.
            lcValues = Split(loSearch.pcSearchRetString, "¥")
            If loSearch.pcSearchRetString <> "" Then
                DisplayRecord(lcValues(0))
                GetFirmNumberGrid(lcValues(0), lcValues(1))
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub RefreshData()
        Try
            ' Returning to mode "R" turns off the client code duplicate check and lets the grids
            ' drive the display again.
            mcUact = "R"
            dnFillDisplay.Enabled = True
            moLDCommonFunction.LD_EnableChange(Me, False)
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            ' The navigator table is reloaded before the first record is read from it, so a newly
            ' added or deleted client is reflected.
            FillDataNavigator()
            GetAllDataGrid()
            ' With an empty table, as after the last client is deleted, no record is shown.
            If moDtDataNavigtor.Rows.Count > 0 Then
                DisplayRecord(moDtDataNavigtor.Rows(0)("oowncode").ToString())
                GetFirmNumberGrid(moDtDataNavigtor.Rows(0)("oowncode").ToString(), Nothing)
            End If
            dnFillDisplay.Position = 0
            ' The firm grid returns to read-only after any edit or partial delete has made it
            ' editable.
            grVwFirm.OptionsBehavior.Editable = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub OnClose()
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You want to Exit", "ZENSATRO -Direct Client Master", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                ' The flag is set before Close is called, and the listed menu entries are enabled
                ' again on the way out.
                mbClose = True
                With My.Forms.frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuDirectClient.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FillDataNavigator()
        Try
            Dim lcStr As String
            Dim lcQuery As String = ""
            lcStr = ""
            ' Sorting by client code makes navigator position 0 the lowest code, which RefreshData
            ' displays first.
            lcQuery = "select directclientsinfo.oowncode from ldbo.directclientsinfo@cmldlink order by oowncode"
            moDtDataNavigtor = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcStr)
            dnFillDisplay.DataSource = moDtDataNavigtor
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class

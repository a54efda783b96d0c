' Maintains a master list of bank codes and names: it shows them in a navigator, a read-only grid
' and two text boxes, and it saves or deletes them through a stored procedure. FillDNFillDisplay
' loads every row into moDataTable, and the navigator position, the grid's data source row index
' and moDataTable's row index all refer to the same row. Toolbar clicks and keys raise private
' events that this form handles itself. The mode letter in mCucat decides whether navigation and
' validation run, and it is sent as the action on save or delete. Every successful write reloads
' the list, then redisplays a row and rebinds the grid.
Option Compare Text

Imports DevExpress.XtraEditors

Public Class frmIdbibankmast
    Dim moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Holds every code and name ordered by code; it is replaced on each FillDNFillDisplay call, so
    ''' row indexes taken before a reload may point at a different row afterwards.
    ''' </summary>
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Mode letter: Add sets I, Edit sets U, Delete sets D, Refresh sets R, and a completed or
    ''' cancelled save sets X. Before the first set it is Nothing, which the I/U checks treat as
    ''' neither mode.
    ''' </summary>
    Dim mCucat As String
    ''' <summary>
    ''' Raised only inside this form (toolbar dispatch and Escape) and handled by the matching
    ''' frmIdbibankmast_* handler, so each command has one code path whatever triggered it.
    ''' </summary>
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmDelete()
    Private Event frmRefresh()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmFind()
    Private Event frmExit()
    Private Event frmExcel()
    ''' <summary>
    ''' Set only after the user confirms exit; it lets FormClosing through and stops the Leave
    ''' validators from prompting while the form closes.
    ''' </summary>
    Private IsExiting As Boolean

    Public Sub New()
        ' The wait form is shown before the controls are built and is hidden at the end of the
        ' Load handler.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmIdbibankmast_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancels every close attempt until the exit handler has set IsExiting, so the exit
        ' confirmation is the only way out.
        If Not IsExiting Then
            e.Cancel = True
        End If
    End Sub
    Private Sub frmIdbibankmast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            ' mCucat becomes R before the refresh prompt only outside insert and edit mode, so a
            ' declined prompt keeps the pending mode.
            If mCucat <> "I" And mCucat <> "U" Then mCucat = "R"

            RaiseEvent frmRefresh()
        End If

    End Sub

    Private Sub frmIdbibankmast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Together with FormClosing, this leaves the Exit toolbar item as the path to close the
        ' form.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)


        Me.Top = 0
        Me.Left = 0

        Dim lcerr_string As String = ""
        Try

            Dim lActionString As New ArrayList
            With lActionString
                ' Each entry is caption$image index. & marks the access key, and the index follows
                ' the order of imgNORBENOBankMaster. For example, "&Add$0" uses ADD.png.
                .Add("&Add" & "$" & "0")
                .Add("&Edit" & "$" & "1")
                .Add("&Delete" & "$" & "2")
                .Add("&Save" & "$" & "3")
                .Add("Ex&cel" & "$" & "4")
                .Add("Sear&ch" & "$" & "5")
                .Add("&Browse" & "$" & "6")
                .Add("E&xit" & "$" & "7")

            End With
            ' Builds the toolbar from the caption$index list; BarManager_ItemClick later
            ' dispatches on the item names.
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, lActionString)

            ' Must run before the row check below because it replaces moDataTable.
            FillDNFillDisplay()

            If moDataTable.Rows.Count > 0 Then
                ' Column 0 is CBANKCODE, so the first code in sort order is shown; the grid is
                ' bound only when there are rows.
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
            End If
            ' Fields stay read-only until Add or Edit enables them.
            moLdcommFunc.LD_EnableChange(Me, False)


            ' Browse state: every toolbar item is enabled except Save. Refresh and the save-cancel
            ' path set the same state.
            For Each LoopObj In brMainMenu.Items
                If LoopObj.Name = "Save" Then
                    LoopObj.enabled = False
                Else
                    LoopObj.enabled = True

                End If

            Next

            WaitForm.Instance("Loading...", Nothing) = False

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads all codes and names into moDataTable and binds the navigator to its view.
    ''' LD_DataTable reports success when the trimmed error string starts with 99; otherwise the
    ''' text after those two characters is shown.
    ''' </summary>
    Private Sub FillDNFillDisplay()

        Dim lcerr_string As String = ""
        Dim lcquery As String = ""
        Try

            lcquery = ""
            lcquery += " Select tblidbibank.cBankcode As CBANKCODE, tblidbibank.cBankname As CBANKNAME  "
            lcquery += " From tblidbibank tblidbibank Order by tblidbibank.cBankcode "

            moDataTable = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcerr_string)

            ' On failure the binding is skipped, but moDataTable already holds whatever
            ' LD_DataTable returned.
            If lcerr_string.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcerr_string.Trim.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If


            If moDataTable.Rows.Count > 0 Then
                Me.DNFillDisplay.DataSource = moDataTable.DefaultView
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Reads one row by code and copies its code and name into the text boxes. Other methods pass
    ''' codes from moDataTable, the browse dialog or the find dialog.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)


        Dim lcerr_string As String = ""
        Dim lcquery As String = ""
        Dim mDatatable As DataTable
        Try

            ' With String comparison, an empty code also equals Nothing, so both leave the fields
            ' unchanged.
            If Lcstr = Nothing Then Exit Sub

            lcerr_string = ""
            ' Single quotes are doubled for the SQL literal, so O'Neil becomes O''Neil.
            lcquery = " Select tblidbibank.cBankcode As cBankcode,tblidbibank.cBankname As cBankname  From tblidbibank tblidbibank Where tblidbibank.cBankcode =  '" & Lcstr.Trim.Replace("'", "''") & "' "

            mDatatable = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcerr_string)

            ' Unlike FillDNFillDisplay, the error is shown but execution continues; with no row
            ' returned, the text boxes keep their previous values.
            If lcerr_string.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcerr_string.Trim.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            If mDatatable.Rows.Count > 0 Then
                ctxtBankCode.Text = Trim(mDatatable(0).Item("cBankcode").ToString)
                ctxtBankName.Text = Trim(mDatatable(0).Item("cBankname").ToString)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    'Handles all toolbar button
    Private Sub BarManager_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Search" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmIdbibankmast_frmAdd() Handles Me.frmAdd
        Dim blnRoleExists As Boolean
        Dim lcrole As String = "BANKMASTERADD"
        Dim lcfunction As String = "Bank Add"
        blnRoleExists = Checkrole(lcrole, lcfunction)
        If blnRoleExists = False Then
            Exit Sub
        End If
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")

        ' Refresh and Exit are disabled while the new entry is pending.
        For Each LoopObj In brMainMenu.Items
            If LoopObj.name = "Refresh" Or LoopObj.name = "Exit" Then
                LoopObj.enabled = False
            End If

        Next
        Me.DNFillDisplay.Enabled = False
        Me.ctxtBankName.Text = ""

        Me.ctxtBankCode.Focus()

    End Sub
    ''' <summary>
    ''' Opens the common browse dialog on the same ordered list and shows the chosen code. An empty
    ''' return string leaves the form as it was.
    ''' </summary>
    Private Sub frmIdbibankmast_frmBrowse() Handles Me.frmBrowse

        Dim lcbrow_query As String
        Dim lnclsfrmbrowse As New FrmCommonBrowse


        lcbrow_query = ""
        lcbrow_query += " Select tblidbibank.cBankcode as ""Bank-Code"",tblidbibank.cBankname as ""Bank Name"" "
        lcbrow_query += " from tblidbibank tblidbibank Order by tblidbibank.cBankcode "
        With lnclsfrmbrowse
            .pcBrowFormCap = "Browse : NORBENO-Bank Master"
            .pcColWidth = "100,200"
            .pcBrowQuery = lcbrow_query
            .pcBrowseInputString = "cBankcode"
            .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            DisplayRecords(lnclsfrmbrowse.pcBrowRetString)
            ' The dialog's position is applied to both the navigator and the grid, which share
            ' moDataTable's row order.
            DNFillDisplay.Position = .pnNetPosition
            grVwNORBENOBankMaster.FocusedRowHandle = .pnNetPosition
        End With
    End Sub
    ''' <summary>
    ''' Needs the BANKMASTERDEL role and a Yes confirmation. It sends the shown code to the stored
    ''' procedure with action D, then reloads and shows the first remaining row.
    ''' </summary>
    Private Sub frmIdbibankmast_frmDelete() Handles Me.frmDelete
        Dim lcresultset As Boolean
        Dim lcerr_string As String
        Dim mccol As ArrayList
        Dim lcrole As String = "BANKMASTERDEL"
        Dim lcfunction As String = "Bank Delete"
        If Checkrole(lcrole, lcfunction) = False Then Exit Sub
        lcresultset = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes
        If lcresultset = True Then

            Me.mCucat = "D"
            WaitForm.Instance("Loading...", Me) = True

            mccol = New ArrayList

            With mccol
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & Me.mCucat)
                .Add("icbankcode¥I¥C¥" & Me.ctxtBankCode.Text.Trim)
                .Add("icbankname¥I¥C¥" & Me.ctxtBankName.Text.Trim)

            End With

            WaitForm.Instance("Loading...", Nothing) = False

            lcerr_string = LD_ExecProcedure("ZENSATRO.SP_IDBIBANKMAST", mccol, gcUserId, gcUserPass, gcDataString(0), 1)

            Dim lcresult() As String
            ' Only the first ~ piece is shown on failure; the 99 success test uses the whole
            ' string.
            lcresult = Split(lcerr_string, "~")

            If lcerr_string.Substring(0, 2) <> "99" Then

                XtraMessageBox.Show(lcresult(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                FillDNFillDisplay()
            End If
            If Me.mCucat = "D" Then
                XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' After a delete that leaves no rows, the grid is unbound so it shows no stale rows.
            If moDataTable.Rows.Count <> 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConNORBENOBankMaster.DataSource = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Needs the BANKMASTEREDIT role. It enters mode U, opens the fields and disables Refresh and
    ''' Exit in the same way as Add.
    ''' </summary>
    Private Sub frmIdbibankmast_frmEdit() Handles Me.frmEdit
        Dim blnRoleExists As Boolean
        Dim lcrole As String = "BANKMASTEREDIT"
        Dim lcfunction As String = "Bank Edit"
        blnRoleExists = Checkrole(lcrole, lcfunction)
        If blnRoleExists = False Then
            Exit Sub
        End If

        mCucat = "U"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")

        For Each LoopObj In brMainMenu.Items
            If LoopObj.name = "Refresh" Or LoopObj.name = "Exit" Then
                LoopObj.enabled = False
            End If
        Next
        ' The code is the key sent to the procedure, so it stays locked during an edit and only
        ' the name can change.
        ctxtBankCode.Enabled = False
        Me.DNFillDisplay.Enabled = False
        Me.ctxtBankName.Focus()

    End Sub
    ''' <summary>
    ''' Asks for confirmation, then marks the form as exiting, re-enables these frmMenu items,
    ''' releases the helpers and closes.
    ''' </summary>
    Private Sub frmIdbibankmast_frmExit() Handles Me.frmExit
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            ' Must be set before Close, or FormClosing cancels the close.
            IsExiting = True

            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuidbisourcebank.Enabled = True
            End With
            moLdcommFunc = Nothing
            moLDToolBar = Nothing
            moDataTable = Nothing
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' After a Yes, it drops any pending entry, returns to browse state, reloads the list and shows
    ''' the first row, or unbinds the grid if the list is empty.
    ''' </summary>
    Private Sub frmIdbibankmast_frmRefresh() Handles Me.frmRefresh

        If DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each LoopObj In brMainMenu.Items
                If LoopObj.name = "Save" Then
                    LoopObj.enabled = False
                Else
                    LoopObj.enabled = True
                End If
            Next

            FillDNFillDisplay()

            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
            Else
                grConNORBENOBankMaster.DataSource = Nothing
            End If

        End If
    End Sub
    Private Sub frmIdbibankmast_frmSave() Handles Me.frmSave
        Dim lcresultset As String
        lcresultset = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNoCancel)
        If lcresultset = vbYes Then
            ' A True result from Code_NoJunk is treated as the text containing junk characters.
            If Code_NoJunk(ctxtBankCode.Text) = True Then
                XtraMessageBox.Show("Master Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Me.ctxtBankCode.Focus()
                Exit Sub
            End If
            ' Substring(0, 1) needs at least one character, so a blank name skips this test;
            ' blanks are rejected by the name field's Leave handler.
            If ctxtBankName.Text.Trim <> Nothing Then
                If IsNumeric(Me.ctxtBankName.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    ctxtBankName.Focus()
                    Exit Sub
                End If
            End If
            If Code_NoJunk(ctxtBankName.Text) = True Then
                XtraMessageBox.Show("Master Name Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                ctxtBankName.Focus()
                Exit Sub
            End If
            Dim lcerr_string As String
            Dim mccol As ArrayList
            WaitForm.Instance("Loading...", Me) = True

            mccol = New ArrayList

            With mccol

                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & Me.mCucat)
                .Add("icbankcode¥I¥C¥" & Me.ctxtBankCode.Text.Trim)
                .Add("icbankname¥I¥C¥" & Me.ctxtBankName.Text.Trim)

            End With

            WaitForm.Instance("Loading...", Nothing) = False

            lcerr_string = LD_ExecProcedure("ZENSATRO.SP_IDBIBANKMAST", mccol, gcUserId, gcUserPass, gcDataString(0), 1)


            Dim lcresult() As String
            lcresult = Split(lcerr_string, "~")

            ' On failure the mode and editable fields are kept, so the user can correct the entry
            ' and save again.
            If lcerr_string.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcresult(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The success text is everything after the 99 prefix.
            XtraMessageBox.Show(lcerr_string.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

            ' Reloads first so that the newly saved code can be found and the grid shows it.
            FillDNFillDisplay()
            DisplayRecords(Me.ctxtBankCode.Text)
            FillGrid()

            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True
            ' X ends the edit mode, so grid clicks, navigator keys and focus changes drive the
            ' display again.
            mCucat = "X"

        ElseIf lcresultset = vbNo Then
            ' Reopens the fields without changing mCucat.
            moLdcommFunc.LD_EnableChange(Me, True)

            ' The code field is editable again only when the pending save is an insert; the
            ' pending mode is kept so the next save still sends it.
            ctxtBankCode.Enabled = IIf(Me.mCucat = "I", True, False)
        ElseIf lcresultset = vbCancel Then
            ' X leaves edit mode and the entered text is cleared without saving.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each LoopObj In brMainMenu.Items
                If LoopObj.name = "Save" Then
                    LoopObj.enabled = False
                Else
                    LoopObj.enabled = True
                End If
            Next

            FillDNFillDisplay()

            If moDataTable.Rows.Count > 0 Then

                ' The grid's focused row from before the reload picks the row to redisplay; a
                ' negative index (no focused row) falls back to the first row.
                Dim lnRowHandle As Integer = grVwNORBENOBankMaster.GetFocusedDataSourceRowIndex()
                If lnRowHandle >= 0 Then
                    DNFillDisplay.Position = grVwNORBENOBankMaster.GetFocusedDataSourceRowIndex()
                    DisplayRecords(moDataTable.Rows(lnRowHandle).Item(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                End If
                FillGrid()
            End If
            DNFillDisplay.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Opens the common search dialog over codes and names, then shows the code it returns and
    ''' moves the grid focus to it.
    ''' </summary>
    Private Sub frmIdbibankmast_frmFind() Handles Me.frmFind

        Dim lcsrch_query As String
        Dim lcsc_fields() As String
        Dim lnclsfrmsrch As New frmCommonSearch

        With lnclsfrmsrch
            .pcSearchFormCap = "Find : NORBENO-Bank Master"
            lcsrch_query = " "
            lcsrch_query += " Select tblidbibank.cBankcode as ""Bank-Code"",tblidbibank.cBankname as ""Bank Name"" "
            lcsrch_query += " From tblidbibank tblidbibank "

            pHelpon = ""
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = lcsrch_query
            .OrderBy = "Order by tblidbibank.cBankcode"
            ' Label§column pairs separated by ¥, one pair per searchable field.
            .SearchFiledsList = "NORBENO-Bank Code§tblidbibank.cBankcode¥NORBENO-Bank Name§tblidbibank.cBankname"
            .ShowDialog(Me)

        End With

        ' The first ¥ piece is taken as the code. An empty return splits to one empty string,
        ' which DisplayRecords ignores.
        lcsc_fields = Split(lnclsfrmsrch.pcSearchRetString, "¥")

        DisplayRecords(lcsc_fields(0))

        ' A returned position of 0 is resolved by looking the code up in the CBANKCODE column;
        ' Int32.MinValue means that no grid row holds it.
        If lnclsfrmsrch.pnNetPosition = 0 Then
            Dim lnRowHandle As Integer = generalmodule.GetRowHandleByColumnValue(grVwNORBENOBankMaster, "CBANKCODE", lcsc_fields(0))
            If lnRowHandle <> Int32.MinValue Then
                grVwNORBENOBankMaster.FocusedRowHandle = lnRowHandle
            End If
        Else
            DNFillDisplay.Position = lnclsfrmsrch.pnNetPosition
            grVwNORBENOBankMaster.FocusedRowHandle = lnclsfrmsrch.pnNetPosition
        End If

    End Sub
    ''' <summary>
    ''' Turns a navigator button into a target row index. Any other button type keeps the current
    ''' position. For example, with 5 rows at position 4, Next gives 5, which fails the range check,
    ''' so nothing changes.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        Dim pnPosition As Integer
        Dim pcValue As String

        Try
            pnPosition = DNFillDisplay.Position
            pcValue = e.Button.ButtonType.ToString

            If pcValue = "First" Then
                pnPosition = 0
            ElseIf pcValue = "Last" Then
                pnPosition = moDataTable.Rows.Count - 1
            ElseIf pcValue = "Next" Then
                pnPosition = pnPosition + 1
            ElseIf pcValue = "Prev" Then
                pnPosition = pnPosition - 1
            End If

            ' Only in-range targets update the text boxes and the grid focus.
            If pnPosition >= 0 And pnPosition <= moDataTable.Rows.Count - 1 Then
                Call DisplayRecords(moDataTable.Rows(pnPosition).Item(0).ToString)
                Me.grVwNORBENOBankMaster.FocusedRowHandle = pnPosition
                Exit Sub
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Validates the name when it loses focus, but only during Add or Edit and not while exiting.
    ''' Each failure returns focus to the field.
    ''' </summary>
    Private Sub ctxtCountryName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtBankName.Leave
        If Not IsExiting Then
            If mCucat = "I" Or mCucat = "U" Then

                If ctxtBankName.Text.Trim = "" Then
                    XtraMessageBox.Show("Master Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    ctxtBankName.Focus()
                    Exit Sub
                End If
                ' The blank check above guarantees at least one character here.
                If IsNumeric(Me.ctxtBankName.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    ctxtBankName.Focus()
                    Exit Sub
                End If

                If Code_NoJunk(ctxtBankName.Text) = True Then
                    XtraMessageBox.Show("Master Name Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Me.ctxtBankName.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the help topic for whichever of the two text boxes raised the key.
    ''' </summary>
    Private Sub ctxtBankCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtBankCode.KeyDown, ctxtBankName.KeyDown

        Dim pcval As Object
        Try
            If e.KeyCode = Keys.F1 Then

                pcval = sender.name

                If pcval = "ctxtBankCode" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2352")
                ElseIf pcval = "ctxtBankName" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2353")
                End If

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Validates a new code on leaving the field, only in mode I: it rejects blanks, junk
    ''' characters and codes that already exist.
    ''' </summary>
    Private Sub ctxtBankCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtBankCode.Leave
        If Not IsExiting Then
            If mCucat = "I" Then
                If ctxtBankCode.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    ctxtBankCode.Focus()
                    Exit Sub
                End If

                If Code_NoJunk(ctxtBankCode.Text) = True Then
                    XtraMessageBox.Show("Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Me.ctxtBankCode.Focus()
                    Exit Sub
                End If

                If BankCodeExist(ctxtBankCode.Text) = False Then
                    Me.ctxtBankCode.Focus()
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False, after showing a message, when the code is already stored; otherwise it
    ''' returns True. Both sides are trimmed, so " AB " matches a stored "AB". The error string is
    ''' not checked.
    ''' </summary>
    Function BankCodeExist(ByVal cBankcode As String) As Boolean
        Dim lcerr_string As String = ""
        Dim lcquery As Object = ""
        Dim mDatatable As DataTable
        lcquery = lcquery & " Select tblidbibank.cBankcode as cBankcode "
        lcquery = lcquery & " from tblidbibank tblidbibank "
        lcquery = lcquery & " Where Trim(tblidbibank.cBankcode) = '" & cBankcode.Trim.Replace("'", "''") & "' "
        mDatatable = LD_DataTable(lcquery, gcUserId, gcUserPass, gcDataString(0), lcerr_string)
        If mDatatable.Rows.Count > 0 Then
            XtraMessageBox.Show("Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ctxtBankCode.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Binds the grid to the same view as moDataTable, so the grid's data source row index can be
    ''' used directly as a moDataTable row index.
    ''' </summary>
    Private Sub FillGrid()
        grConNORBENOBankMaster.DataSource = moDataTable.DefaultView
        grVwNORBENOBankMaster.OptionsBehavior.Editable = False
    End Sub

    Private Sub grConNORBENOBankMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConNORBENOBankMaster.Click
        ' Ignored during Add or Edit so that the pending entry is not overwritten.
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        Dim lnRowHandle As Integer
        lnRowHandle = grVwNORBENOBankMaster.GetFocusedDataSourceRowIndex()
        If lnRowHandle < 0 Then Exit Sub

        DNFillDisplay.Position = grVwNORBENOBankMaster.GetFocusedDataSourceRowIndex()
        DisplayRecords(moDataTable.Rows(lnRowHandle).Item(0).ToString)

    End Sub

    Private Sub grVwNORBENOBankMaster_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwNORBENOBankMaster.FocusedRowChanged
        ' Negative indexes (no data row focused) are ignored; otherwise the navigator and text
        ' boxes follow the grid.
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        Dim lnRowHandle As Integer
        lnRowHandle = grVwNORBENOBankMaster.GetFocusedDataSourceRowIndex()
        If lnRowHandle < 0 Then Exit Sub

        DNFillDisplay.Position = lnRowHandle
        DisplayRecords(moDataTable.Rows(lnRowHandle).Item(0).ToString)
    End Sub

    Private Sub frmIdbibankmast_frmExcel() Handles Me.frmExcel
        ' Passes the grid view to FrmSpreadSheet.ShowDocument.
        FrmSpreadSheet.ShowDocument(Me.grVwNORBENOBankMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    Private Sub frmIdbibankmast_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When this form is maximized, the frmMenu logo controls are sent behind it.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With

        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub

    Private Sub frmIdbibankmast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' P and N step the navigator to the previous or next row, and F1 opens help, but only
        ' outside Add and Edit.
        If mCucat <> "I" And mCucat <> "U" Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2988")
            End If

        End If
    End Sub
End Class

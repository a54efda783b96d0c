' Maintains the single-column list of domain names in tbldomain through a toolbar-driven form.
' Each toolbar click is turned into a private event, and one handler per event builds SQL text,
' runs it through LD_DataTable with the global user, password and first connection string, and
' then switches which toolbar items are enabled. The fields lcSql, lcResult and moDataTable are
' shared and overwritten by each handler. The text box ctxtDomainname holds the current record:
' Load and Escape fill it from the first returned row, and Browse fills it from the chosen row.
' Option Compare Text makes the item-name and empty-text comparisons here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Public Class FrmDomainName
    Dim moLdcommFunc As New LDcommonFunctions
    Dim moLDToolBar As New LDToolBar
    ''' <summary>
    ''' These two flags are set together in the exit handler just before the form closes.
    ''' </summary>
    Dim IsExiting As Boolean
    Dim mbFormClose As Boolean

    ''' <summary>
    ''' These events are raised only by brMainMenu_ItemClick and handled inside this class, so each
    ''' toolbar item maps to exactly one handler.
    ''' </summary>
    Private Event frmDelete()
    Private Event frmAdd()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmExit()
    Private Event frmExcel()
    ''' <summary>
    ''' lcSql and lcResult are shared buffers reused by several handlers; lcResult is passed as the
    ''' last argument of each LD_DataTable call.
    ''' </summary>
    Dim lcSql As String = ""
    Dim lcResult As String = ""
    Private moDataTable As DataTable

    ''' <summary>
    ''' Enters add mode with editing enabled and the box empty. Add, Delete, Browse and Exit are
    ''' disabled until Save succeeds or Escape resets them; Excel is left in its current state.
    ''' </summary>
    Private Sub FrmDomainName_frmAdd() Handles Me.frmAdd
        moLdcommFunc.LD_EnableChange(Me, True)
        ctxtDomainname.Focus()
        ctxtDomainname.Text = ""
        For Each item In brMainMenu.Items
            If item.name = "Add" Or item.name = "Delete" Or item.name = "Browse" Or item.name = "Exit" Then
                item.enabled = False
            End If
            If item.name = "Save" Then
                item.enabled = True
            End If
        Next
    End Sub
    Private Sub FrmDomainName_frmBrowse() Handles Me.frmBrowse
        Dim lcBrowquerystring As String = ""
        Dim lcString As String = ""
        Dim lobjbrowse As New FrmCommonBrowse
        Try
            lcBrowquerystring = ""
            ' The column is aliased as "Domain Name" for display, while pcBrowseInputString names
            ' the underlying column cdomainname.
            lcBrowquerystring = lcBrowquerystring & " select tbldomain.cdomainname as ""Domain Name"" from tbldomain "
            With lobjbrowse
                .pcColWidth = 620
                .pcBrowFormCap = "Browse : " & Me.Text
                .Height = 348
                .pcBrowQuery = lcBrowquerystring
                .pcBrowseInputString = "cdomainname"
                .ShowDialog(Me)
                ' An empty return string means no row was chosen; the Finally block still disposes
                ' the dialog after this Exit Sub.
                If lobjbrowse.pcBrowRetString = "" Then
                    Exit Sub
                End If
            End With
            ' The chosen value is looked up again rather than assigned directly; if no row
            ' matches, the box keeps its previous text.
            showClientDetails(lobjbrowse.pcBrowRetString)
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            lobjbrowse.Dispose()
        End Try
    End Sub
    Private Sub FrmDomainName_frmDelete() Handles Me.frmDelete
        Try
            If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' An empty box does not delete anything. It puts the toolbar back into browse mode
                ' and skips the reload.
                If ctxtDomainname.Text <> "" Then
                    lcSql = " "
                    ' The text is trimmed and its single quotes are doubled before it goes into
                    ' the literal. For example, a box holding " a'b " produces where cdomainname =
                    ' 'a''b'.
                    lcSql = lcSql + " delete from tbldomain where cdomainname = '" & ctxtDomainname.Text.ToString.Trim.Replace("'", "''") & "'"
                    moDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
                    XtraMessageBox.Show("Records deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ' This reloads the first remaining domain. The box is cleared first, so if the
                    ' table is now empty it stays empty.
                    ctxtDomainname.Text = ""
                    ShowDomainDetails()
                Else
                    XtraMessageBox.Show("Please Select The Domain Name", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ctxtDomainname.Focus()
                    For Each item In brMainMenu.Items
                        If item.name = "Add" Or item.name = "Delete" Or item.name = "Browse" Or item.name = "Exit" Then
                            item.enabled = True
                        End If
                        If item.name = "Save" Then
                            item.enabled = False
                        End If
                    Next
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the whole table to FrmSpreadSheet, using the same column alias as Browse.
    ''' </summary>
    Private Sub FrmDomainName_frmExcel() Handles Me.frmExcel
        If XtraMessageBox.Show("Do You Want To Genarate Excel", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            lcSql = ""
            lcSql = lcSql & "select tbldomain.cdomainname as ""Domain Name"" from tbldomain"
            moDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
            FrmSpreadSheet.ShowDocument(moDataTable, Me, True, Nothing, Nothing, False, True, False)
        End If
    End Sub

    Private Sub FrmDomainName_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                mbFormClose = True
                ' Re-enables the main-menu entry for this form so it can be opened again after it
                ' closes.
                frmMenu.mnuDomainname.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Checks for an existing row before inserting, so the same trimmed name is not inserted twice
    ''' from this form.
    ''' </summary>
    Private Sub FrmDomainName_frmSave() Handles Me.frmSave
        Try
            If XtraMessageBox.Show("Do You Want To Save", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                If ctxtDomainname.Text <> "" Then
                    lcSql = " "
                    lcSql = lcSql + "Select cdomainname from tbldomain where cdomainname = '" & ctxtDomainname.Text.ToString.Trim.Replace("'", "''") & "'"
                    moDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)

                    ' Only a new name is inserted, and only then is editing turned off. A
                    ' duplicate shows a message and falls through to the toolbar reset below while
                    ' editing stays on.
                    If moDataTable.Rows.Count() = 0 Then
                        lcSql = " "
                        lcSql = lcSql + " insert into tbldomain (cdomainname) values ('" & ctxtDomainname.Text.ToString.Trim.Replace("'", "''") & "' )"
                        moDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
                        XtraMessageBox.Show("Records Inserted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        moLdcommFunc.LD_EnableChange(Me, False)
                    Else
                        XtraMessageBox.Show("Domain Name is already exist ", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    End If
                Else
                    ' An empty box keeps the form in add mode, with Save enabled and the other
                    ' items disabled. Exit Sub skips the reset that follows.
                    XtraMessageBox.Show("Please Select The Domain Name", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    For Each item In brMainMenu.Items
                        If item.name = "Add" Or item.name = "Delete" Or item.name = "Browse" Or item.name = "Exit" Then
                            item.enabled = False
                        End If
                        If item.name = "Save" Then
                            item.enabled = True
                        End If
                    Next
                    Exit Sub
                End If
                For Each item In brMainMenu.Items
                    If item.name = "Add" Or item.name = "Delete" Or item.name = "Browse" Or item.name = "Exit" Then
                        item.enabled = True
                    End If
                    If item.name = "Save" Then
                        item.enabled = False
                    End If
                Next
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmDomainName_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If (e.KeyCode = Keys.Escape) Then
                ' The answer is kept as a String and compared with DialogResult.Yes, which depends
                ' on VB's implicit conversion.
                Dim lcResp As String = XtraMessageBox.Show("Clear Form Details", "ZENSATRO - Institutional Client", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If lcResp = System.Windows.Forms.DialogResult.Yes Then
                    For Each item In brMainMenu.Items
                        If item.name = "Add" Or item.name = "Delete" Or item.name = "Browse" Or item.name = "Exit" Then
                            item.enabled = True
                        End If
                        If item.name = "Save" Then
                            item.enabled = False
                        End If
                    Next
                    ' The box is cleared before the reload, so an empty table leaves it blank
                    ' rather than showing stale text.
                    ctxtDomainname.Text = ""
                    moLdcommFunc.LD_EnableChange(Me, False)
                    ShowDomainDetails()
                End If
            End If
        Catch ex As Exception
            ' Errors from this key handler are reported with Nothing instead of the form.
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub FrmDomainName_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim lotoolStripItems As New ArrayList
        Dim lcString As String = ""
        Me.Left = 0
        Me.Top = 0
        ' The window's close button is disabled, so the toolbar's Exit item is the route that
        ' re-enables the menu entry.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        ' Each string pairs a caption with a $-separated index, and LD_ToolBar takes the whole
        ' list.
        With lotoolStripItems
            .Add("&Add$0")
            .Add("&Save$1")
            .Add("&Browse$2")
            .Add("&Delete$3")
            .Add("&Excel$4")
            .Add("&Exit$5")
        End With
        moLdcommFunc.LD_EnableChange(Me, False)
        moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar2, lotoolStripItems)
        ShowDomainDetails()
        ' After loading, every item except Save is enabled, which is the same browse-mode state
        ' the other handlers restore.
        For Each item In brMainMenu.Items
            If item.name = "Save" Then
                item.enabled = False
            Else
                item.enabled = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's name. Names not listed are ignored.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub showClientDetails(ByVal lcDomainname As String)
        ' This local lcSql hides the form-level field of the same name, so the lookup leaves the
        ' shared buffer untouched.
        Dim lcSql As String = ""
        Dim lcErrStr As String = ""
        Dim lodtClient As New DataTable
        Try
            lcSql = ""
            ' Quotes are doubled here as in the other queries, but the value is not trimmed before
            ' the comparison.
            lcSql = lcSql & " Select cdomainname from tbldomain where cdomainname = '" & Replace(lcDomainname, "'", "''") & "'"
            lodtClient = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If lodtClient.Rows.Count() > 0 Then
                ctxtDomainname.Text = lodtClient.Rows(0).Item("cdomainname").ToString.Trim
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The query has no ORDER BY, so the "first" domain is whichever row the database returns
    ''' first. Exceptions raised here propagate to the caller's Catch block.
    ''' </summary>
    Private Sub ShowDomainDetails()
        lcSql = ""
        lcSql = lcSql & " Select cdomainname from tbldomain "
        moDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
        ' An empty table leaves the box unchanged, which is why the callers clear it first.
        If moDataTable.Rows.Count() > 0 Then
            ctxtDomainname.Text = moDataTable.Rows(0).Item("cdomainname").ToString.Trim
        End If
    End Sub
End Class

' Loads the menu-rights tree for the user group in ctxtGroupID, lets the user tick menus and edit
' role rights for the ticked menu, routes toolbar clicks to form events, and restores the form
' after an undo. DisplayMenuRights builds a query from StringTable pieces, fetches the menu rows,
' turns them into a parent/child DataTable held in dtMenuTree and binds it to tlMenuRights.
' TlCheckNodes then walks the tree to set each check box. Checking or unchecking a node filters
' grvwRoles to that menu and, on uncheck, zeroes its rights through UpdateRoleRights, while
' UndoGroup reloads groups and calls DisplayMenuRights again. Option Compare Text makes the string
' comparisons with = in this file case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports CCMService.Common
Imports TORVEDOR
Imports CCMService.Entity
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports System.Data.OleDb
Partial Public Class frmutigroupmaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Flat table behind tlMenuRights, in which each row carries its own key and its parent's key
    ''' so the TreeList can form the hierarchy; it is replaced by a new table on every
    ''' DisplayMenuRights call.
    ''' </summary>
    Dim dtMenuTree As DataTable 'for the new menutree
    'This sub -> Display data through binding.
    Private Sub DisplayMenuRights()
        ' pMenuID, cMenuID and sMenuID keep the id of the last row seen at each level and become
        ' parent keys for the rows after it, so the query rows must come in an order where each
        ' parent precedes its children.
        Dim strSelect, groupid As String
        Dim dtMenus As New DataTable
        Dim strRandomNo As String = ""

        groupid = ctxtGroupID.Text

        Dim pMenuID, pMenuSrNo As Integer
        Dim cMenuID, cMenuVisible, cMenuParentID, cMenuCaption, cMenuProgramName, cMenuType, cMenuIconPath, cMenuParentSrNo As Integer
        'Added for Sub Groups Inside Group edited on 31-Jan-2024
        Dim sMenuID As Integer
        'END

        Try
            strSelect = ""
            strSelect += StringTable.Lookup(6471295)
            strSelect += StringTable.Lookup(5956798)
            ' The group id is trimmed and each single quote is doubled so the value stays inside
            ' the SQL string literal; the second half of the query escapes it the same way.
            strSelect += StringTable.Lookup(6471433) + ctxtGroupID.Text.Trim().Replace("'", "''") + StringTable.Lookup(14452)
            strSelect += StringTable.Lookup(6471719) + gstrLoginDivisionCode
            strSelect += StringTable.Lookup(1209368)

            ' Appended to the same string as the first half, so both halves run as one statement.
            strSelect += StringTable.Lookup(6472001)
            strSelect += StringTable.Lookup(5956798)
            strSelect += StringTable.Lookup(5957520)
            strSelect &= StringTable.Lookup(5952503) & garrUserInfo(16) & StringTable.Lookup(811026)
            strSelect += StringTable.Lookup(6472139)
            strSelect += StringTable.Lookup(6472208) + gstrLoginDivisionCode
            strSelect += StringTable.Lookup(5957810)
            strSelect += StringTable.Lookup(6472257) + ctxtGroupID.Text.Trim().Replace("'", "''") + StringTable.Lookup(14452)
            strSelect += StringTable.Lookup(6472471)
            ' For the database matching this lookup, a fresh Rnd() value is stored in the shared
            ' gstrRandomNo and appended, the plain text is logged, EncryptSql encrypts it with a
            ' looked-up key, and the encrypted text is logged; any other database receives the
            ' plain text.
            If gstrdatabasename = StringTable.Lookup(38015) Then
                gstrRandomNo = Rnd()
                strSelect = strSelect + StringTable.Lookup(38018) + gstrRandomNo


                Logger.WriteLog(LogCategory.Info, StringTable.Lookup(38023) + strSelect)
                strSelect = CommonCryptoEngine.EncryptSql(strSelect, StringTable.Lookup(38056))
                Logger.WriteLog(LogCategory.Info, StringTable.Lookup(38089) + strSelect)
            End If
            dtMenus = GetDataTable(strSelect, gstrdatabasename)

            'Added for Sub Groups Inside Group edited on 31-Jan-2024
            dtMenuTree = New DataTable
            ' Column order must match the Object arrays added below (key, parent key, caption,
            ' check flag, menu id again, trimmed level code, two trimmed strings), because
            ' Rows.Add fills columns by position and reordering either side misplaces every value.
            Dim cMenuSrNo As DataColumn = dtMenuTree.Columns.Add(StringTable.Lookup(4807707), GetType(System.Int32))
            Dim cMenuParentSrNo1 As DataColumn = dtMenuTree.Columns.Add(StringTable.Lookup(4933235), GetType(System.Int32))
            Dim cMenuCaption1 As DataColumn = dtMenuTree.Columns.Add(StringTable.Lookup(4933058), GetType(System.String))
            dtMenuTree.Columns.Add(StringTable.Lookup(4932921), GetType(System.Int32))
            dtMenuTree.Columns.Add(StringTable.Lookup(4933034), GetType(System.Int32))
            Dim sMenuProgramName1 As DataColumn = dtMenuTree.Columns.Add(StringTable.Lookup(4933043), GetType(System.String))
            Dim sMenuDateFormat As DataColumn = dtMenuTree.Columns.Add(StringTable.Lookup(4933073), GetType(System.String))
            Dim cMenuProgramDefaultParameters As DataColumn = dtMenuTree.Columns.Add(StringTable.Lookup(5958069), GetType(System.String))
            'END

            Dim iRowCount As Integer
            Dim intSrNoNew As Integer
            For intSrNoNew = 0 To dtMenus.Rows.Count - 1
                ' iRowCount is a 0/1 flag stored in the fourth column; the root loop and
                ' TlCheckNodes later read that column to decide each node's check state.
                If (dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(6472749)) = StringTable.Lookup(2193)) Then
                    iRowCount = 1
                Else
                    iRowCount = 0
                End If

                ' The trimmed length of the level code picks the parent: length 2 is a root with
                ' parent 0, length above 6 takes sMenuID, lengths 5 and 6 take cMenuID, and every
                ' other length, including 4, takes pMenuID. Example: codes 01, 0101, 010101,
                ' 01010101 in that order get parents 0, the id of 01, the id of 0101 and the id of
                ' 010101.
                If dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958121)).ToString.Trim.Length = 2 Then
                    ' Kept as the parent for later rows until the next length-2 code replaces it.
                    pMenuID = dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958142))
                    Dim row1parent As DataRow = dtMenuTree.Rows.Add(New Object() { _
                        dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958142)), _
                        0, _
                        dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958163)), _
                        iRowCount, _
                        dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958142)), _
                        dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958121)).ToString.Trim(), _
                        dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(4933319)).ToString.Trim(), _
                        dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958069)).ToString.Trim()})
                ElseIf dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958121)).ToString.Trim.Length > 4 Then
                    If dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958121)).ToString.Trim.Length > 6 Then
                        Dim row1parentParent As DataRow = dtMenuTree.Rows.Add(New Object() { _
                            dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958142)), _
                            sMenuID, _
                            dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958163)), _
                            iRowCount, _
                            dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958142)), _
                            dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958121)).ToString.Trim(), _
                            dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(4933319)).ToString.Trim(), _
                            dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958069)).ToString.Trim()})
                    Else
                        Dim row1parentSubSubChild As DataRow = dtMenuTree.Rows.Add(New Object() { _
                            dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958142)), _
                            cMenuID, _
                            dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958163)), _
                            iRowCount, _
                            dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958142)), _
                            dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958121)).ToString.Trim(), _
                            dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(4933319)).ToString.Trim(), _
                            dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958069)).ToString.Trim()})
                    End If
                Else
                    Dim row1child As DataRow = dtMenuTree.Rows.Add(New Object() { _
                        dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958142)), _
                        pMenuID, _
                        dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958163)), _
                        iRowCount, _
                        dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958142)), _
                        dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958121)).ToString.Trim(), _
                        dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(4933319)).ToString.Trim(), _
                        dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958069)).ToString.Trim()})
                End If

                ' cMenuID and sMenuID change only after the current row has been added, so a row
                ' never becomes its own parent and only the deeper rows that follow pick up its
                ' id.
                If dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958121)).ToString.Trim.Length = 4 Then cMenuID = dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958142))

                If dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958121)).ToString.Trim.Length = 6 Then sMenuID = dtMenus.Rows(intSrNoNew).Item(StringTable.Lookup(5958142))
            Next

            intSrNoNew = dtMenuTree.Rows.Count - 1

            'Build menu tree view for every group
            tlMenuRights.KeyFieldName = StringTable.Lookup(4807707)
            ' The TreeList builds its hierarchy from the key and parent columns, which are set
            ' here before DataSource is bound on the next line.
            tlMenuRights.ParentFieldName = StringTable.Lookup(4933235)

            tlMenuRights.DataSource = dtMenuTree.DefaultView

            tlMenuRights.OptionsView.ShowCheckBoxes = True

            tlMenuRights.Columns(StringTable.Lookup(4933058)).Caption = StringTable.Lookup(1718761)
            tlMenuRights.Columns(StringTable.Lookup(4933058)).OptionsColumn.ReadOnly = True 'Menu item name
            tlMenuRights.Columns(StringTable.Lookup(4933058)).AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center 'To align code

            ' The check flag and level code stay in the bound data because the check loops and
            ' AfterCheckNode read them with GetValue; they are only hidden from view.
            tlMenuRights.Columns(StringTable.Lookup(4932921)).Visible = False 'Hide fields
            tlMenuRights.Columns(StringTable.Lookup(4933034)).Visible = False
            tlMenuRights.Columns(StringTable.Lookup(4933043)).Visible = False
            tlMenuRights.Columns(StringTable.Lookup(4933073)).Visible = False
            tlMenuRights.Columns(StringTable.Lookup(5958069)).Visible = False
            tlMenuRights.ExpandAll()

            ' Nodes holds only the root nodes, so each root's state is set here and TlCheckNodes
            ' then covers all of its descendants.
            For iNode As Integer = 0 To tlMenuRights.Nodes.Count - 1

                ' A node is ticked only when its check-flag column equals this looked-up value;
                ' any other value leaves it unchecked.
                If tlMenuRights.Nodes(iNode).GetValue(StringTable.Lookup(4932921)) = StringTable.Lookup(38015) Then
                    tlMenuRights.Nodes(iNode).CheckState = CheckState.Checked

                Else
                    tlMenuRights.Nodes(iNode).CheckState = CheckState.Unchecked
                End If
                'Added for Sub Groups Inside Group edited on 31-Jan-2024
                TlCheckNodes(tlMenuRights.Nodes(iNode))
                'END

            Next

        Catch ex As Exception
            HandleException(ex, Me)
        Finally

        End Try

    End Sub


    'Added for Sub Groups Inside Group edited on 31-Jan-2024
    Private Sub TlCheckNodes(ByVal node As DevExpress.XtraTreeList.Nodes.TreeListNode)
        ' Depth-first walk that sets each child's check state from the same flag column the root
        ' loop uses, then descends into that child's own children; a node without children ends
        ' the recursion.
        For i As Integer = 0 To node.Nodes.Count - 1
            If node.Nodes(i).GetValue(StringTable.Lookup(4932921)) = StringTable.Lookup(38015) Then
                node.Nodes(i).CheckState = CheckState.Checked

            Else
                node.Nodes(i).CheckState = CheckState.Unchecked
            End If
            TlCheckNodes(node.Nodes(i))
        Next
    End Sub
    'END
    Private Sub frmGroupMaster_ToolClickGalary(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Dispatches the clicked bar item by its Name to the matching form event; names
            ' compare case-insensitively under Option Compare Text, and an unmatched name raises
            ' nothing.
            If e.Item.Name = StringTable.Lookup(1331807) Then
                RaiseEvent brNew()
            ElseIf e.Item.Name = StringTable.Lookup(71262) Then
                RaiseEvent brEdit()
            ElseIf e.Item.Name = StringTable.Lookup(71280) Then
                RaiseEvent brSave()
            ElseIf e.Item.Name = StringTable.Lookup(71298) Then
                RaiseEvent brUndo()
            ElseIf e.Item.Name = StringTable.Lookup(1280714) Then
                RaiseEvent brDelete()
            ElseIf e.Item.Name = StringTable.Lookup(1331825) Then
                RaiseEvent brfirst()
            ElseIf e.Item.Name = StringTable.Lookup(1331838) Then
                RaiseEvent brprev()
            ElseIf e.Item.Name = StringTable.Lookup(71289) Then
                RaiseEvent brnext()
            ElseIf e.Item.Name = StringTable.Lookup(1331814) Then
                RaiseEvent brlast()
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        Finally

        End Try
    End Sub


    Private Sub tlMenuRights_AfterCheckNode(ByVal sender As System.Object, ByVal e As DevExpress.XtraTreeList.NodeEventArgs) Handles tlMenuRights.AfterCheckNode
        Try
            ' The roles grid is editable only while the changed node is checked.
            If e.Node.Checked = True Then
                grvwRoles.OptionsBehavior.Editable = True
            Else
                grvwRoles.OptionsBehavior.Editable = False
            End If


            ' The menu id for filtering the roles grid comes from the tree's sixth column, which
            ' holds the trimmed level code, converted to Integer.
            Dim pMenuId As Integer = e.Node.GetValue(StringTable.Lookup(4933043))
            Dim cMenuShowStatus As Integer
            cMenuShowStatus = IIf(e.Node.Checked = True, 1, 0)
            ' LocateByValue searches from row handle 0 for this menu id and returns a negative
            ' handle when no row matches.
            Dim rWith_ChileMenuID As Integer = grvwRoles.LocateByValue(0, grvwRoles.Columns(StringTable.Lookup(6468998)), pMenuId.ToString)
            grvwRoles.ClearColumnsFilter()

            Dim gcMenuId As DevExpress.XtraGrid.Columns.GridColumn = grvwRoles.Columns(StringTable.Lookup(6468998))

            If (Not gcMenuId Is Nothing) Then
                ' After the existing filters are cleared, a single filter on the menu id column
                ' leaves only this menu's role rows visible for editing and for the loop below.
                Dim filterColumn As DevExpress.XtraGrid.Columns.ColumnFilterInfo = New DevExpress.XtraGrid.Columns.ColumnFilterInfo(StringTable.Lookup(6472770) & pMenuId & StringTable.Lookup(4715607))
                Dim index As Integer = grvwRoles.ActiveFilter.Add(gcMenuId, filterColumn)
            End If
            ' On uncheck, every visible row's rights column is set to 0 and UpdateRoleRights runs
            ' afterwards; if no row was located earlier, the focus target becomes 0 on the first
            ' pass of the loop.
            If cMenuShowStatus = 0 Then
                Dim RowHndl As Integer
                For i As Integer = 0 To grvwRoles.RowCount - 1
                    RowHndl = grvwRoles.GetVisibleRowHandle(i)
                    Me.grvwRoles.SetRowCellValue(i, StringTable.Lookup(4842815), 0)

                    If rWith_ChileMenuID < 0 Then
                        rWith_ChileMenuID = i
                    End If
                Next

                Call UpdateRoleRights()

            End If

            ' Focuses the located row; after an uncheck with no match and no visible rows, the
            ' handle stays negative.
            grvwRoles.FocusedRowHandle = rWith_ChileMenuID

        Catch ex As Exception
            HandleException(ex, Me)
        Finally

        End Try
    End Sub


    ''' <summary>
    ''' Abandons the current edit, keeping the shown group id unless strAction equals the lookup
    ''' compared below, in which case the first row of dtGroups is shown instead. FillGroups runs
    ''' before dtGroups is read, and ShowGroup comes before DisplayMenuRights, which reads
    ''' ctxtGroupID. An empty dtGroups makes Rows(0) throw, and the Catch hands that to
    ''' HandleException.
    ''' </summary>
    Private Sub UndoGroup()
        Try
            strCurrentGroupId = ""
            If strAction <> StringTable.Lookup(68899) Then
                strCurrentGroupId = ctxtGroupID.Text
            End If
            strAction = ""
            FillGroups()
            If strCurrentGroupId = "" Then
                ShowGroup(dtGroups.Rows(0).Item(0).ToString())
            Else
                ShowGroup(strCurrentGroupId)
            End If
            DisplayMenuRights()
            ' From here the toolbar and form controls return to browse mode, with form editing
            ' turned off.
            objToolBar.LD_EnableDisableToolBar(brMainMenu, StringTable.Lookup(71280))
            objControls.LD_EnableChange(Me, False)

            ' Removes the menu filter added in AfterCheckNode, makes the roles grid and the tree
            ' read-only, and swaps which of the two role columns is shown.
            grvwRoles.ClearColumnsFilter()
            grvwRoles.OptionsBehavior.Editable = False
            grvwRoles.Columns(StringTable.Lookup(6468979)).Visible = False
            grvwRoles.Columns(StringTable.Lookup(6452366)).Visible = True
            tlMenuRights.OptionsBehavior.Editable = False
        Catch ex As Exception
            HandleException(ex, Me)
        Finally

        End Try
    End Sub

End Class

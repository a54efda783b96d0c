' Builds a checkable menu-rights tree for the current branch and user, and keeps the tile screen
' in step with it. fnGetMenuRights reads Menu_Rights rows and turns each Menu_Id into a flat key
' and parent table based on its trimmed length. It binds that table to tlMenuRights and sets each
' node's check state, using recCheck to walk the descendants. Checking a node runs a lookup before
' LoopNode, and unchecking removes the matching tile from TileControl1. When the access code is
' "1001", every query gets a random suffix, stored in gCon.CCMRandomKey, and is logged and
' encrypted before it is sent. Option Compare Text makes string comparisons here, such as "True"
' and "1001", case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports ZENSATRO
Imports CCMService.Common

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The result of this method depends on the rows arriving sorted by Menu_Id. Each child's
    ''' parent is taken from the most recent shallower row seen, so a parent must come before its
    ''' children.
    ''' </summary>
    Private Sub fnGetMenuRights()
        Try

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            Dim strSQL As String
            Dim dbcode As String
            Dim dtR As DataTable = New DataTable
            Dim strKey As String = ""

            dbcode = gCon.CCMBranchCode

            CmdSave.Enabled = True
            Dim _testindex As Integer = 0
            Dim _lev2, _lev3 As Integer
            Dim _crtlevel As Integer

            strSQL = ""
            strSQL = strSQL & "Select Menu_Rights, Menu_Id, '' As STR_ACCESS "
            strSQL = strSQL & "From mHOSPI.Menu_Rights "
            strSQL = strSQL & ""
            strSQL = strSQL & "Where group_code = " & dbcode.Trim & ""
            strSQL &= " And emp_no = '" & gCon.CCMUserInfo(16) & "'"

            ' UNION drops duplicate rows. The trailing Order By sorts the combined result, which
            ' the parent tracking below relies on.
            strSQL = strSQL & " Union "

            strSQL = strSQL & " Select Menu_Rights, Menu_Id, '' As STR_ACCESS "
            strSQL = strSQL & "From mHOSPI.Menu_Rights "
            strSQL = strSQL & ""
            strSQL &= "Where emp_no = '" & gCon.CCMUserInfo(16) & "'"
            strSQL = strSQL & ""
            strSQL = strSQL & ""
            strSQL = strSQL & " And group_code = " & dbcode.Trim & " Order By Menu_Id"

            ' The random value is appended after the Order By and stored globally, so the
            ' receiving side can see the same key. The SQL is logged both before and after
            ' encryption.
            If gCon.CCMAccessCode = "1001" Then
                gCon.CCMRandomKey = CStr(Rnd())
                strSQL = strSQL & "" & gCon.CCMRandomKey
                Logger.WriteLog(LogCategory.Debug, "" & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "" & strSQL)
            End If

            dtR = fnGetRecord(strSQL, gCon.CCMBranchCode, gCon.CCMSiteCode, gCon.CCMGroupRights(0), strKey, gCon.CCMAccessCode)

            Dim dt As DataTable = New DataTable
            ' Rows.Add below fills these columns by position, so the order of these Add calls must
            ' not change.
            Dim OBJ_ID As DataColumn = dt.Columns.Add("OBJ_ID", GetType(System.Int32))
            dt.Columns.Add("PAR_OBJ_ID", GetType(System.Int32))
            dt.Columns.Add("CAPTION", GetType(System.String))
            Dim dtcol As DataColumn = dt.Columns.Add("CHECKED", GetType(System.Int32))
            Dim TRALO As DataColumn = dt.Columns.Add("TRALO_ID", GetType(System.Int32))
            Dim MENU_ID As DataColumn = dt.Columns.Add("MENU_ID", GetType(System.String))
            dt.Columns.Add("IMAGE_NAME", GetType(System.String))
            Dim STR_ACCESS As DataColumn = dt.Columns.Add("STR_ACCESS", GetType(System.String))

            Dim NodeCheck As Integer
            Dim dbcodes As String
            ' The level comes from the trimmed length of Menu_Id. Length 2 gives a root with
            ' parent 0, lengths up to 4 attach to _crtlevel, 5 to 6 attach to _lev2, and 7 or more
            ' attach to _lev3. For example, the rows "01", "0101", "010101" and "01010101" become
            ' keys 1, 101, 10101 and 1010101. Their parents are 0, 1, 101 and 10101, because the
            ' Int32 conversion drops leading zeros.
            For i As Integer = 0 To dtR.Rows.Count - 1

                ' The value is compared as text. Under Option Compare Text, "true" and "TRUE" also
                ' count as checked.
                If dtR.Rows(i).Item("Menu_Rights") = "True" Then
                    NodeCheck = 1
                Else
                    NodeCheck = 0
                End If
                If dtR.Rows(i).Item("menu_id").ToString.Trim.Length = 2 Then ' Level 1
                    ' Assigning the value to an Integer converts Menu_Id to a number. Here "01"
                    ' becomes 1, which matches the OBJ_ID its children will point to.
                    _crtlevel = dtR.Rows(i).Item("Menu_Id")
                    Dim dRow As DataRow = dt.Rows.Add(dtR.Rows(i).Item("Menu_Id"), 0, dtR.Rows(i).Item("Menu_Id"), NodeCheck, dtR.Rows(i).Item("Menu_Id"), dtR.Rows(i).Item("menu_id").ToString.Trim, dtR.Rows(i).Item("menu_id").ToString.Trim, dtR.Rows(i).Item("STR_ACCESS").ToString.Trim)
                Else
                    If dtR.Rows(i).Item("menu_id").ToString.Trim.Length > 4 Then
                        If dtR.Rows(i).Item("menu_id").ToString.Trim.Length > 6 Then
                            dt.Rows.Add(dtR.Rows(i).Item("Menu_Id"), _lev3, dtR.Rows(i).Item("Menu_Id"), NodeCheck, dtR.Rows(i).Item("Menu_Id"), dtR.Rows(i).Item("menu_id").ToString.Trim, dtR.Rows(i).Item("menu_id").ToString.Trim, dtR.Rows(i).Item("STR_ACCESS").ToString.Trim)
                        Else
                            Dim dRow As DataRow = dt.Rows.Add(dtR.Rows(i).Item("Menu_Id"), _lev2, dtR.Rows(i).Item("Menu_Id"), NodeCheck, dtR.Rows(i).Item("Menu_Id"), dtR.Rows(i).Item("menu_id").ToString.Trim, dtR.Rows(i).Item("menu_id").ToString.Trim, dtR.Rows(i).Item("STR_ACCESS").ToString.Trim)
                        End If
                    Else
                        dt.Rows.Add(dtR.Rows(i).Item("Menu_Id"), _crtlevel, dtR.Rows(i).Item("Menu_Id"), NodeCheck, dtR.Rows(i).Item("Menu_Id"), dtR.Rows(i).Item("menu_id").ToString.Trim, dtR.Rows(i).Item("menu_id").ToString.Trim, dtR.Rows(i).Item("STR_ACCESS").ToString.Trim)
                    End If
                End If
                ' The parent trackers are updated only after the row is added, so a row never
                ' becomes its own parent. They are not reset when a new level-1 id appears, so
                ' they keep the last value of their length until a later row overwrites them.
                If dtR.Rows(i).Item("menu_id").ToString.Trim.Length = 4 Then
                    _lev2 = dtR.Rows(i).Item("Menu_Id")
                End If
                If dtR.Rows(i).Item("menu_id").ToString.Trim.Length = 6 Then
                    _lev3 = dtR.Rows(i).Item("Menu_Id")
                End If

            Next

            _testindex = dt.Rows.Count - 1

            ' The key and parent columns let the tree build the hierarchy from the flat table. The
            ' helper columns stay bound but hidden, so GetValue can still read them.
            tlMenuRights.KeyFieldName = "OBJ_ID"
            tlMenuRights.ParentFieldName = "PAR_OBJ_ID"
            tlMenuRights.DataSource = dt.DefaultView

            tlMenuRights.OptionsView.ShowCheckBoxes = True
            tlMenuRights.Columns("CAPTION").Caption = "OBJ NAME"
            tlMenuRights.Columns("CAPTION").OptionsColumn.ReadOnly = True
            tlMenuRights.Columns("CAPTION").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
            tlMenuRights.Columns("CHECKED").Visible = False
            tlMenuRights.Columns("TRALO_ID").Visible = False
            tlMenuRights.Columns("MENU_ID").Visible = False
            tlMenuRights.Columns("IMAGE_NAME").Visible = False
            tlMenuRights.Columns("STR_ACCESS").Visible = False
            ' tlMenuRights.Nodes holds only root nodes. Deeper nodes are reached through recCheck.
            tlMenuRights.ExpandAll()

            For i As Integer = 0 To tlMenuRights.Nodes.Count - 1
                If tlMenuRights.Nodes(i).GetValue("TRALO_ID") = 5 Then
                    Debug.Print("")
                End If

                ' The stored flag drives the check state. Only checked nodes are passed to
                ' LoopNode.
                If tlMenuRights.Nodes(i).GetValue("CHECKED") = 1 Then
                    tlMenuRights.Nodes(i).CheckState = CheckState.Checked
                    Call LoopNode(tlMenuRights.Nodes(i))
                Else
                    tlMenuRights.Nodes(i).CheckState = CheckState.Unchecked
                End If

                Call recCheck(tlMenuRights.Nodes(i))
            Next

            CmdSave.Enabled = True

            dbcodes = ""

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow

        Catch ex As Exception
            ' Any failure is handed to SendError. In that case the cursor is not reset to Arrow.
            Call SendError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' This applies the same rule as the root loop to each child, depth first. The recursion depth
    ''' equals the depth of the tree, and a node with no children returns immediately.
    ''' </summary>
    Private Sub recCheck(ByVal cNode As DevExpress.XtraTreeList.Nodes.TreeListNode)
        Try
            For ix As Integer = 0 To cNode.Nodes.Count - 1
                If cNode.Nodes(ix).GetValue("CHECKED") = 1 Then
                    cNode.Nodes(ix).CheckState = CheckState.Checked
                    Call LoopNode(cNode.Nodes(ix))
                Else
                    cNode.Nodes(ix).CheckState = CheckState.Unchecked
                End If
                Call recCheck(cNode.Nodes(ix))
            Next

        Catch ex As Exception
            Call SendError(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' This forwards a click to the first BarMgr1 item whose Tag matches the sender's Tag, ignoring
    ''' surrounding spaces and case. It does nothing if the sender has no Tag or no item matches.
    ''' Both objects are late-bound, so any type with Tag and PerformClick works.
    ''' </summary>
    Private Sub fnOpenBarItem(sender As Object, e As EventArgs)
        Try
            ' The dock panel is collapsed before the matched item runs.
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
            DockPanel1.HideSliding()

            Dim strSQL As String = String.Empty
            Dim dbcode As String = String.Empty
            Dim dtR As DataTable = New DataTable

            For Each _barItem As Object In BarMgr1.Items
                If Not IsNothing(sender.Tag) Then
                    If Not IsNothing(_barItem.Tag) AndAlso sender.Tag.ToString.Trim.ToUpper = _barItem.Tag.ToString.Trim.ToUpper Then
                        Dim _obj As Object = _barItem
                        _obj.PerformClick()
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception
            Call SendError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When a node is checked, LoopNode is called only if the lookup returns an empty string. When
    ''' a node is unchecked, tiles whose Name equals the node key are removed.
    ''' </summary>
    Private Sub tlMenuRights_AfterCheckNode(sender As Object, e As NodeEventArgs) Handles tlMenuRights.AfterCheckNode
        Try
            Dim tlTileItemElement As TileItemElement = New TileItemElement()

            If e.Node.Checked Then
                Dim validate As New clsValidate
                Dim str, str1 As String
                Dim _testnod As Integer

                str = ""
                str1 = ""
                ' The node key, OBJ_ID, is used as the emp_no value in the lookup below.
                _testnod = e.Node.GetValue("OBJ_ID")

                str = "Select emp_no From gen.tm03 Where emp_no = '" & _testnod & "' "

                If gCon.CCMAccessCode = "1001" Then
                    gCon.CCMRandomKey = CStr(Rnd())
                    str = str & "" & gCon.CCMRandomKey
                    Logger.WriteLog(LogCategory.Debug, "" & str)
                    str = CommonCryptoEngine.EncryptSql(str, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "" & str)
                End If

                ' The access code is passed as an integer here, while fnGetRecord receives it as
                ' text.
                str1 = validate.GetRecord(str, CInt(gCon.CCMAccessCode))
                If str1 = "" Then
                    Call LoopNode(e.Node)
                End If
            Else
                For Each Grp As TileGroup In TileControl1.Groups
                    For Each Item As TileItem In Grp.Items
                        Dim _obj As Object = New Object
                        ' GetValue(0) reads OBJ_ID, the first column added. Exit For leaves only
                        ' the inner loop, so each group can lose at most one matching tile.
                        ' Exiting also stops enumerating a collection that was just changed.
                        If e.Node.GetValue(0).ToString.Trim = Item.Name.Trim Then
                            _obj = Item

                            '*** begin 20210801
                            Grp.Items.Remove(CType(_obj, TileItem))
                            '*** end 20210801
                            Exit For
                        End If
                    Next
                Next
            End If

        Catch ex As Exception
            Call SendError(ex, Me)
        End Try
    End Sub

End Class

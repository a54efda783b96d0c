' Part of the MDI parent form frmMenu: menu-bar handlers open child forms, and a menu-rights tree
' drives a set of quick-launch tiles. GetMenuDetails loads the current user's menu rows, fills
' gaps from a fixed operator's rows, and turns the level codes into Id/SubId pairs bound to
' tlMenuRights. It then checks the nodes flagged for quick launch and builds a tile for each
' through CreateTileItem. Checking or unchecking a node later adds or removes its tile, and
' tile_Click runs the bar item whose name matches the tile's Tag. Option Compare Text makes every
' "=" string comparison here case-insensitive, so "y" matches "Y".
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports Microsoft.VisualBasic
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.XtraBars.Docking
Imports DevExpress.Utils

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

#Region "A10 frmMenu Code"

#End Region

#Region "Menu Control"

    ''' <summary>
    ''' Each report handler creates a new frmRptAll, so repeated clicks open separate windows, and
    ''' the menu item stays enabled. pnMenuIndex is the only thing that differs between these
    ''' handlers and tells the shared report form which report to show.
    ''' </summary>
    Private Sub mnuUserlistReport_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUserlistReport.ItemClick
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 36
        frm.Show()
    End Sub

    Private Sub mnurptutiuserlogon_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptutiuserlogon.ItemClick
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 34
        frm.Show()
    End Sub

    Private Sub mnuRptUserGroupProfile_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptUserGroupProfile.ItemClick
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 35
        frm.Show()
    End Sub

    Private Sub mnuAuditUserlistReport_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAuditUserlistReport.ItemClick
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 37
        frm.Show()
    End Sub

    Private Sub mnuRptAuditUserGroupProfileR_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptAuditUserGroupProfileR.ItemClick
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 38
        frm.Show()
    End Sub

    Private Sub mnuUserOracleAudit_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUserOracleAudit.ItemClick
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 39
        frm.Show()
    End Sub

    Private Sub mnuUserProfileAudit_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUserProfileAudit.ItemClick
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 40
        frm.Show()
    End Sub

    Private Sub mnurptactionaudit_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptactionaudit.ItemClick
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 41
        frm.Show()
    End Sub

    Private Sub mnuInOutAudit_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptInOutAudit.ItemClick
        Dim frm As New frmRptAll
        frm.MdiParent = Me
        frm.pnMenuIndex = 42
        frm.Show()
    End Sub

    ''' <summary>
    ''' Rebuilds the rights tree from the database. It must run before the tiles are used, because
    ''' CreateTileItem is called here for every checked node. Any exception goes to CatchOperations
    ''' with this form rather than propagating to the caller.
    ''' </summary>
    Private Sub GetMenuDetails()
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim dttable As DataTable = New DataTable
            Dim sError, gstrSQL, sUserid, sFlag As String
            sError = ""
            sUserid = gcUserId

            CmdSave.Enabled = True

            Dim ibRow As Integer = 0
            Dim Inumparent As Integer = 0
            Dim Inumchild As Integer = 0
            Dim Inumsubchild As Integer = 0

            ' Selects the current user's unrestricted rows for company '0000' or gCompanyinfo(16).
            ' Single quotes in the user id are doubled so the id stays one SQL literal.
            gstrSQL = ""
            gstrSQL += " Select tblMenu.cOperator as cOperator, tblMenu.Ccansetquicklaunch as Ccansetquicklaunch, tblMenu.cControlname as cControlname, "
            gstrSQL += " tblMenu.cCaptionprompt as cCaptionprompt, tblMenu.nMenuindex as nMenuindex, "
            gstrSQL += " tblMenu.cMenulevel as cMenulevel, tblMenu.cCompcd as cCompcd  From tblMenu tblMenu "
            gstrSQL += " Where Upper(Trim(tblMenu.cOperator)) = '" & sUserid.Trim.Replace("'", "''") & "' "
            gstrSQL += " and tblMenu.ccompcd in ('0000', '" & gCompanyinfo(16) & "')  and cRestrict= 'N' "

            ' Items not set for this user are filled in from the ZENSATRO operator's rows,
            ' skipping any nMenuindex the user already has. These rows are forced to 'N', so they
            ' never start checked.
            gstrSQL += " Union All "

            ' The fallback half has no cRestrict filter. Its Not In subquery keeps a user's own
            ' nMenuindex from also arriving from this half, which would give the tree two rows
            ' with the same key.
            gstrSQL += " Select tblMenu.cOperator as cOperator, 'N' as Ccansetquicklaunch, tblMenu.cControlname as cControlname, "
            gstrSQL += " tblMenu.cCaptionprompt as cCaptionprompt, tblMenu.nMenuindex as nMenuindex, "
            gstrSQL += " tblMenu.cMenulevel as cMenulevel,tblMenu.cCompcd as cCompcd From tblMenu tblMenu Where Upper(Trim(tblMenu.cOperator)) = 'ZENSATRO' "
            gstrSQL += " and tblMenu.ccompcd in ('0000', '" & gCompanyinfo(16) & "') "
            gstrSQL += "  and tblMenu.nMenuindex Not In "
            gstrSQL += " (Select tblMenu.nMenuindex From tblMenu tblMenu "
            ' "Order By 6" sorts the whole union by the sixth column, cMenulevel. The loop below
            ' depends on that order, because it attaches each row to the most recent parent seen.
            ' When level codes extend their parent's code, "01" sorts before "0101", which sorts
            ' before "010101".
            gstrSQL += " Where Upper(Trim(tblMenu.cOperator)) = '" & sUserid.Trim.Replace("'", "''") & "' and cRestrict= 'N')   Order By 6 "

            dttable = LD_DataTable(gstrSQL, gcUserId, gcUserPass, gcDataString(0), sError)

            ' Id and SubId form the key/parent pair for the tree. IdNo repeats Id, SubIdNo holds
            ' the trimmed level code, and YN is 1 or 0 for the quick-launch flag.
            Dim dt As DataTable = New DataTable

            dt.Columns.Add("Id", GetType(Integer))
            dt.Columns.Add("SubId", GetType(Integer))
            dt.Columns.Add("Caption", GetType(String))
            dt.Columns.Add("YN", GetType(Integer))
            dt.Columns.Add("IdNo", GetType(Integer))
            dt.Columns.Add("SubIdNo", GetType(String))
            dt.Columns.Add("Controlname", GetType(String))
            dt.Columns.Add("cCompcd", GetType(String))

            Dim YNnew As Integer

            ' The length of the level code picks the parent. Length 2 is a root with SubId 0.
            ' Lengths 3 and 4 go under the last length-2 row, lengths 5 and 6 under the last
            ' length-4 row, and 7 or more under the last length-6 row. Example: "01"(10),
            ' "0101"(11), "010101"(12), "01010101"(13) give SubIds 0, 10, 11, 12.
            For inRow1 As Integer = 0 To dttable.Rows.Count - 1

                'quick launch checking
                If dttable.Rows(inRow1).Item("Ccansetquicklaunch") = "Y" Then
                    YNnew = 1
                Else
                    YNnew = 0
                End If

                ' A length-2 row updates Inumparent before it is added, so it never becomes its
                ' own parent; it is added with SubId 0 regardless.
                If dttable.Rows(inRow1).Item("cMenulevel").ToString.Trim.Length = 2 Then
                    Inumparent = dttable.Rows(inRow1).Item("nMenuindex")
                    dt.Rows.Add(dttable.Rows(inRow1).Item("nMenuindex"), 0, dttable.Rows(inRow1).Item("cCaptionprompt"), YNnew, dttable.Rows(inRow1).Item("nMenuindex"), dttable.Rows(inRow1).Item("cMenulevel").ToString.Trim, dttable.Rows(inRow1).Item("cControlname").ToString.Trim, dttable.Rows(inRow1).Item("cCompcd").ToString.Trim)
                ElseIf dttable.Rows(inRow1).Item("cMenulevel").ToString.Trim.Length > 4 Then ' add child
                    If dttable.Rows(inRow1).Item("cMenulevel").ToString.Trim.Length > 6 Then
                        dt.Rows.Add(dttable.Rows(inRow1).Item("nMenuindex"), Inumsubchild, dttable.Rows(inRow1).Item("cCaptionprompt"), YNnew, dttable.Rows(inRow1).Item("nMenuindex"), dttable.Rows(inRow1).Item("cMenulevel").ToString.Trim, dttable.Rows(inRow1).Item("cControlname").ToString.Trim, dttable.Rows(inRow1).Item("cCompcd").ToString.Trim)
                    Else
                        dt.Rows.Add(dttable.Rows(inRow1).Item("nMenuindex"), Inumchild, dttable.Rows(inRow1).Item("cCaptionprompt"), YNnew, dttable.Rows(inRow1).Item("nMenuindex"), dttable.Rows(inRow1).Item("cMenulevel").ToString.Trim, dttable.Rows(inRow1).Item("cControlname").ToString.Trim, dttable.Rows(inRow1).Item("cCompcd").ToString.Trim)
                    End If
                Else
                    ' Level codes shorter than 2 or of length 3 or 4 fall here. A row that arrives
                    ' before any root gets SubId 0 from the initial Inumparent, the same value
                    ' roots receive.
                    dt.Rows.Add(dttable.Rows(inRow1).Item("nMenuindex"), Inumparent, dttable.Rows(inRow1).Item("cCaptionprompt"), YNnew, dttable.Rows(inRow1).Item("nMenuindex"), dttable.Rows(inRow1).Item("cMenulevel").ToString.Trim, dttable.Rows(inRow1).Item("cControlname").ToString.Trim, dttable.Rows(inRow1).Item("cCompcd").ToString.Trim)
                End If
                ' end add child

                If dttable.Rows(inRow1).Item("cMenulevel").ToString.Trim.Length = 4 Then
                    Inumchild = dttable.Rows(inRow1).Item("nMenuindex")
                End If

                If dttable.Rows(inRow1).Item("cMenulevel").ToString.Trim.Length = 6 Then
                    Inumsubchild = dttable.Rows(inRow1).Item("nMenuindex")
                End If
            Next

            ibRow = dt.Rows.Count - 1

            ' Binding through the DefaultView with these key and parent names is what turns the
            ' flat table into the hierarchy. Only Caption stays visible, as a read-only
            ' "Description" column.
            tlMenuRights.KeyFieldName = "Id"
            tlMenuRights.ParentFieldName = "SubId"
            tlMenuRights.DataSource = dt.DefaultView
            tlMenuRights.OptionsView.ShowCheckBoxes = True
            tlMenuRights.Columns("Caption").Caption = "Description"
            tlMenuRights.Columns("Caption").OptionsColumn.ReadOnly = True
            tlMenuRights.Columns("Caption").AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
            tlMenuRights.Columns("YN").Visible = False
            tlMenuRights.Columns("IdNo").Visible = False
            tlMenuRights.Columns("SubIdNo").Visible = False
            tlMenuRights.Columns("Controlname").Visible = False
            tlMenuRights.Columns("cCompcd").Visible = False
            tlMenuRights.ExpandAll()

            ' This loop covers only the root nodes; SetCheckBoxValue recurses into their children.
            ' Every checked node gets a tile here, whether or not it has children.
            For inRow As Integer = 0 To tlMenuRights.Nodes.Count - 1

                If tlMenuRights.Nodes(inRow).GetValue("IdNo") = 5 Then
                    Debug.Print("aaaaa")
                End If

                ' YN holds 1 or 0, so comparing it with "1" decides the initial check state.
                If tlMenuRights.Nodes(inRow).GetValue("YN") = "1" Then
                    tlMenuRights.Nodes(inRow).CheckState = CheckState.Checked
                    'add quick launch item
                    CreateTileItem(tlMenuRights.Nodes(inRow))
                Else
                    tlMenuRights.Nodes(inRow).CheckState = CheckState.Unchecked
                End If

                'loop for sub items
                SetCheckBoxValue(tlMenuRights.Nodes(inRow))
            Next

            CmdSave.Enabled = True
            sFlag = "I"
            Cursor.Current = Cursors.Arrow

        Catch ex As Exception
            Dim ioerr As Object
            ioerr = ex
            CatchOperations(ioerr, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the subtree depth first. It checks each child whose YN is 1 and creates its tile,
    ''' unchecks the others, then descends into that child before moving to the next sibling. The
    ''' recursion goes as deep as the tree. A node with no children ends the loop at once.
    ''' </summary>
    Private Sub SetCheckBoxValue(p_TreeListNode As TreeListNode)
        Try
            For inRow As Integer = 0 To p_TreeListNode.Nodes.Count - 1

                If p_TreeListNode.Nodes(inRow).GetValue("YN") = "1" Then
                    p_TreeListNode.Nodes(inRow).CheckState = CheckState.Checked
                    'add quick launch item
                    CreateTileItem(p_TreeListNode.Nodes(inRow))
                Else
                    p_TreeListNode.Nodes(inRow).CheckState = CheckState.Unchecked
                End If
                SetCheckBoxValue(p_TreeListNode.Nodes(inRow))

            Next
        Catch ex As Exception
            Dim ioerr As Object
            ioerr = ex
            CatchOperations(ioerr, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Handler for tile clicks. It first auto-hides DockPanel1 so the opened form is not covered by
    ''' the panel.
    ''' </summary>
    Private Sub tile_Click(sender As Object, e As EventArgs)
        Try
            DockPanel1.Visibility = DockVisibility.AutoHide
            Me.DockPanel1.HideSliding()
            Dim shotCutCopy As String = String.Empty
            Dim cParamT As String = String.Empty

            Dim dttable As DataTable = New DataTable
            ' Finds the first bar item whose name equals the tile's Tag, ignoring case, and calls
            ' PerformClick on it. Its normal ItemClick handler therefore runs, just as if the menu
            ' had been used. If the Tag is Nothing or matches no item, nothing happens.
            For Each ctrl In BarMgr1.Items
                If Not IsNothing(sender.tag) Then
                    If sender.tag.ToString.Trim.ToUpper = ctrl.name.Trim.ToUpper Then
                        With ctrl
                            .PerformClick()

                        End With
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception
            Dim ioerr As Object
            ioerr = ex
            CatchOperations(ioerr, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the tiles in step with user edits to the tree: checking adds a tile and unchecking
    ''' removes one.
    ''' </summary>
    Private Sub tlMenuRights_AfterCheckNode(sender As Object, e As NodeEventArgs) Handles tlMenuRights.AfterCheckNode
        Try
            Dim item1 As New DevExpress.XtraEditors.TileItemElement
            If e.Node.Checked = True Then
                Dim objccm As clsValidate = New clsValidate
                Dim strsql_chk, strRes As String
                strsql_chk = ""
                strRes = ""
                Dim iParentId As Integer
                iParentId = e.Node.GetValue("Id")
                ' If the node has any child in the ZENSATRO menu, the query returns a row.
                ' rownum=1 is enough because only the existence of a child matters.
                strsql_chk = "select nmenuindex from tblmenu where coperator='ZENSATRO' and nparentindex=" & iParentId & " and rownum=1"

                ' GetRecord returns an empty string when the query finds no row. In that case the
                ' node has no child, so only items without children get a tile when checked by
                ' hand.
                strRes = objccm.GetRecord(strsql_chk)

                If strRes = "" Then
                    CreateTileItem(e.Node)
                End If
            Else
                ' Unchecking removes the tile whose Name equals the node's first column, the Id.
                ' For example, node 42 removes the tile named "42".
                For Each grp As TileGroup In TileControl1.Groups
                    Dim tile As TileItem
                    For Each tile In grp.Items
                        Dim item As New Object

                        If e.Node.GetValue(0).ToString.Trim = tile.Name.Trim Then
                            item = tile
                            grp.Items.Remove(item)
                            ' Leaving the inner loop right after Remove stops the enumeration of a
                            ' collection that has just changed. The outer loop goes on, so each
                            ' group can lose at most one matching tile.
                            Exit For
                        End If
                    Next
                Next
            End If

        Catch ex As Exception
            Dim ioerr As Object
            ioerr = ex
            CatchOperations(ioerr, Me)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The utility handlers call MainformDisplay and show the form's default instance. They then
    ''' disable their own menu item, so a second click cannot reopen the same form while it is
    ''' disabled.
    ''' </summary>
    Private Sub mnuUtiuserprofile_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUtiuserprofile.ItemClick
        MainformDisplay()
        FrmOracleProfile.MdiParent = Me
        FrmOracleProfile.Show()
        mnuUtiuserprofile.Enabled = False
    End Sub

    Private Sub mnuUtiuserlevel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUtiuserlevel.ItemClick
        MainformDisplay()
        frmUtiUserMenuRole.MdiParent = Me
        frmUtiUserMenuRole.Show()
        mnuUtiuserlevel.Enabled = False
    End Sub

    Private Sub mnuUtiUserGroupMast_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUtiUserGroupMast.ItemClick
        MainformDisplay()
        frmutigroupmaster.MdiParent = Me
        frmutigroupmaster.Show()
        mnuUtiUserGroupMast.Enabled = False
    End Sub

    ''' <summary>
    ''' All three verify handlers create a new frmutiusergroupverify. They differ only in
    ''' gcverifyoption, which is "GROUP", "PROFILE" or "USER".
    ''' </summary>
    Private Sub mnuutiGroupVerify_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutiGroupVerify.ItemClick
        MainformDisplay()
        Dim frm As New frmutiusergroupverify
        frm.MdiParent = Me
        frm.gcverifyoption = "GROUP"
        frm.Show()
        mnuutiGroupVerify.Enabled = False
    End Sub

    Private Sub mnuutiProfileVerify_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutiProfileVerify.ItemClick
        MainformDisplay()
        Dim frm As New frmutiusergroupverify
        frm.MdiParent = Me
        frm.gcverifyoption = "PROFILE"
        frm.Show()
        mnuutiProfileVerify.Enabled = False
    End Sub

    Private Sub mnuutiUserlevelVerify_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutiUserlevelVerify.ItemClick
        MainformDisplay()
        Dim frm As New frmutiusergroupverify
        frm.MdiParent = Me
        frm.gcverifyoption = "USER"
        frm.Show()
        mnuutiUserlevelVerify.Enabled = False
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one skips MainformDisplay. It disables four related menu
    ''' items before showing the shared report form with pnMenuIndex 22.
    ''' </summary>
    Private Sub mnurptPCRModifyLet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptPCRModifyLet.ItemClick

        frmComRptLet.MdiParent = Me
        frmComRptLet.pnMenuIndex = 22
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnurptPCRModifyLet.Enabled = False
        frmComRptLet.Show()
    End Sub

    Private Sub mnuDalvezoSeriesBlock_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDalvezoSeriesBlock.ItemClick
        MainformDisplay()
        frmDalvezoBlockSeries.MdiParent = Me
        frmDalvezoBlockSeries.Show()
        mnuDalvezoSeriesBlock.Enabled = False
    End Sub

    ''' <summary>
    ''' This handler shows the form without calling MainformDisplay and disables only its own item.
    ''' </summary>
    Private Sub mnuDalvezoPCR_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDalvezoPCR.ItemClick
        FrmDalvezoPCR.MdiParent = Me
        FrmDalvezoPCR.Show()
        mnuDalvezoPCR.Enabled = False
    End Sub

    ''' <summary>
    ''' These three handlers share the single default frmexpdata instance. pcImpExpOption holds the
    ''' value set by the latest click, and each click disables only the menu item that was used.
    ''' </summary>
    Private Sub mnuRgClResponse_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRgClResponse.ItemClick
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "Client Import Response"
        frmexpdata.Show()
        mnuRgClResponse.Enabled = False
    End Sub

    Private Sub mnuRgDPThirdPartyExp_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRgDPThirdPartyExp.ItemClick
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "DP Third Party Export"
        frmexpdata.Show()
        mnuRgDPThirdPartyExp.Enabled = False
    End Sub

    Private Sub mnuidbiexport_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuidbiexport.ItemClick
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "NORBENO Export"
        frmexpdata.Show()
        mnuidbiexport.Enabled = False
    End Sub

    ''' <summary>
    ''' Check_Checker gates this screen. When it returns False the handler exits before showing the
    ''' form, and the menu item stays enabled.
    ''' </summary>
    Private Sub mnuImpDalvezoXml_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpDalvezoXml.ItemClick
        Dim FChecker As Boolean
        FChecker = Check_Checker("M", "Y")
        If FChecker = False Then
            Exit Sub
        End If
        FrmDalvezoImporting.MdiParent = Me
        FrmDalvezoImporting.Show()
        mnuImpDalvezoXml.Enabled = False
    End Sub

    ''' <summary>
    ''' This handler shows the form without a Check_Checker gate and disables only its own item.
    ''' </summary>
    Private Sub mnuImpDalvezoSign_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpDalvezoSign.ItemClick
        FrmDalvezoSignImport.MdiParent = Me
        FrmDalvezoSignImport.Show()
        mnuImpDalvezoSign.Enabled = False
    End Sub
End Class

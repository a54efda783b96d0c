' Edits per-operator menu restrictions through two views: a DevExpress tree of menus built from
' tblMenu, and a grid listing every operator from tbluserlevel with a Y/N restrict flag. The form
' starts in view mode, where mCuact is "L". Edit sets mCuact to "I", shows the tree checkboxes and
' makes the grid editable; in that mode Exit is refused, Escape offers to clear the form, and
' moving between tree nodes no longer reloads the grid. Save copies the check states into the YN
' column, writes one CSV line for each checked menu and operator pair, and passes the file to
' Ftptransfer and a stored procedure. Option Compare Text makes every string comparison below
' case-insensitive.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Utils
Imports System.ComponentModel

Partial Public Class frmUserMenuLevel
    Dim moLDToolBar As LDToolBar = New LDToolBar
    Dim moGridSet As DataTable = New DataTable
    ''' <summary>
    ''' Data source of the menu tree. SetMenuLevel rebuilds it each time it runs, and cmdSave_Click
    ''' reads the YN, Caption and key columns back from it.
    ''' </summary>
    Dim loDataTable As DataTable = New DataTable
    Dim moLdcommFunc As LDcommonFunctions = New LDcommonFunctions
    ''' <summary>
    ''' Data source of the operator grid. setUserGrid replaces it on every reload.
    ''' </summary>
    Dim modatatable As DataTable = New DataTable
    ''' <summary>
    ''' Form mode. "L" means viewing (set on load and by Clearform); "I" means editing (set by
    ''' cmdEdit_Click). Most event handlers check this value first.
    ''' </summary>
    Dim mCuact As String
    Dim mbFormClose As Boolean
    Dim IsExiting As Boolean = False
    ''' <summary>
    ''' Set by SetMenuLevel to the index of the last tree row, so it is -1 when no menu rows are
    ''' loaded.
    ''' </summary>
    Dim mnTotalRow As Integer
    ''' <summary>
    ''' Shared Yes/No editor for the Restrict(Y/N) grid column. It is filled once in the Load
    ''' handler; setUserGrid attaches it again after every reload.
    ''' </summary>
    Dim repoleYorN As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Public Sub New()
        ' Shows the wait form before the designer controls are built. frmUserMenuLevel_Load hides
        ' it again once both views are filled.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
#Region "Control Events"
#Region "Exit Button click"
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Try

            ' Exiting is blocked while editing, so Save (or Escape then clear) must end edit mode
            ' first.
            If mCuact = "I" Then Return
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                mbFormClose = True
                ' Re-enables the main-menu entries and the quick-launch button before this form
                ' closes, so they can be used again.
                frmMenu.mnucompparameter.Enabled = True
                frmMenu.mnCompany.Enabled = True
                frmMenu.mnumandatory.Enabled = True
                frmMenu.mnuResetDisplay.Enabled = True
                frmMenu.mnuUserMenuSetting.Enabled = True
                frmQuickLaunch.BtnMenuLevel.Enabled = True
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuUserMenuSetting)
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
#End Region

#Region "Form Key Down"
    Private Sub frmUserMenuLevel_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Escape only clears while editing. In view mode there is nothing unsaved to
                ' discard.
                If mCuact <> "I" Then Return
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then Clearform()
            ElseIf e.Control Then
                ' 83 and 69 are the key codes of S and E, matching the Ctrl+S
                ' and Ctrl+E tooltips.
                If e.KeyValue = 83 Then
                    cmdSave.PerformClick()
                    Return
                ElseIf e.KeyValue = 69 Then
                    cmdEdit.PerformClick()
                    Return
                ElseIf e.KeyCode = Keys.X Then
                    cmdExit.PerformClick()
                    Return
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                ' F1 opens a fixed topic of the help file that sits in the application's startup
                ' folder.
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2884")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#Region "Form Load Events"
    Private Sub frmUserMenuLevel_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' The window's own close button is disabled, so closing goes through cmdExit and its
            ' confirmation.
            moLdcommFunc.LD_DisableCloseButton(Handle)
            Top = 0
            Left = 0
            Me.KeyPreview = True
            cmdSave.Enabled = False
            mCuact = "L"
            ' The grid cell stores "Y" or "N" and shows Yes or No, with image indexes 0 and 1.
            repoleYorN.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Yes", "Y", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("No", "N", 1)})
            repoleYorN.NullText = " "
            ' Pressing Space closes the dropdown. Because the text editor is hidden, the value can
            ' only be chosen from the list.
            repoleYorN.CloseUpKey = New KeyShortcut(Keys.Space)
            repoleYorN.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            ' The tree is loaded before the operator grid. Loading the tree can raise
            ' FocusedNodeChanged, and that handler only changes grid rows that already exist.
            SetMenuLevel()
            setUserGrid()
            cmdSave.Enabled = False
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#End Region
#Region "Set Menu Level"
    Private Sub SetMenuLevel()
        Try
            Dim lcQuery As String
            Dim ldt As DataTable = New DataTable
            Dim lcdel As String = ""
            Dim lnflag As Integer
            Dim Id, SubId1, Subid2 As Integer
            mnTotalRow = 0

            lcQuery = ""
            lcQuery &= " Select tblMenu.cOperator as cOperator, tblMenu.cRestrict as cRestrict, tblMenu.cControlname as cControlname, "
            lcQuery &= " tblMenu.cCaptionprompt as cCaptionprompt, tblMenu.nMenuindex as nMenuindex, "
            ' Takes the menu layout from one fixed operator's rows, leaves out the single menu
            ' index shown, and keeps the rows for two company codes: a fixed one and
            ' gCompanyinfo(16).
            lcQuery &= " tblMenu.cMenulevel as cMenulevel,tblMenu.cCompcd as cCompcd From tblMenu tblMenu Where Upper(Trim(tblMenu.cOperator)) = 'ZENSATRO' and tblmenu.nmenuindex!=175 "
            lcQuery &= " and tblMenu.ccompcd in ('0000', '" & gCompanyinfo(16) & "') "
            ' Ordering by cMenulevel puts every parent code before its longer child codes, and the
            ' parent-tracking variables in the loop below depend on that order.
            lcQuery &= " order by cMenulevel "
            ldt = GetDataTable(lcQuery)


            loDataTable = New DataTable
            loDataTable.Columns.Add("Id", GetType(Int32))
            loDataTable.Columns.Add("SubId", GetType(Int32))
            loDataTable.Columns.Add("Caption", GetType(String))
            loDataTable.Columns.Add("YN", GetType(Int32))
            loDataTable.Columns.Add("IdNo", GetType(Int32))
            ' SubIdNo holds the trimmed cMenulevel code rather than a parent id; the Save CSV
            ' writes it out as is.
            loDataTable.Columns.Add("SubIdNo", GetType(String))
            loDataTable.Columns.Add("Controlname", GetType(String))
            loDataTable.Columns.Add("cCompcd", GetType(String))

            For lnindex = 0 To ldt.Rows.Count - 1
                If ldt.Rows(lnindex)("cRestrict") = "Y" Then
                    ' YN is 1 when the template row's cRestrict is "Y" (or "y"). That value
                    ' decides whether the node starts checked.
                    lnflag = 1
                Else
                    lnflag = 0
                End If
                ' The parent is chosen by code length. With the codes "01" (index 10), "0101"
                ' (11), "010101" (12) and "01010101" (13), the parents are 0, then Id=10, then
                ' SubId1=11, then Subid2=12. A code of length 3 or 4 hangs under the last
                ' top-level row, 5 or 6 under the last 4-length row, and longer codes under the
                ' last 6-length row.
                If ldt.Rows(lnindex)("cMenulevel").ToString.Trim.Length = 2 Then
                    Id = CType(ldt.Rows(lnindex)("nMenuindex"), Integer)
                    loDataTable.Rows.Add(ldt.Rows(lnindex)("nMenuindex"), 0, ldt.Rows(lnindex)("cCaptionprompt"), lnflag, ldt.Rows(lnindex)("nMenuindex"), ldt.Rows(lnindex)("cMenulevel").ToString.Trim, ldt.Rows(lnindex)("cControlname").ToString.Trim, ldt.Rows(lnindex)("cCompcd").ToString.Trim)
                ElseIf ldt.Rows(lnindex)("cMenulevel").ToString.Trim.Length > 4 Then
                    If ldt.Rows(lnindex)("cMenulevel").ToString.Trim.Length > 6 Then
                        loDataTable.Rows.Add(ldt.Rows(lnindex)("nMenuindex"), Subid2, ldt.Rows(lnindex)("cCaptionprompt"), lnflag, ldt.Rows(lnindex)("nMenuindex"), ldt.Rows(lnindex)("cMenulevel").ToString.Trim, ldt.Rows(lnindex)("cControlname").ToString.Trim, ldt.Rows(lnindex)("cCompcd").ToString.Trim)
                    Else
                        loDataTable.Rows.Add(ldt.Rows(lnindex)("nMenuindex"), SubId1, ldt.Rows(lnindex)("cCaptionprompt"), lnflag, ldt.Rows(lnindex)("nMenuindex"), ldt.Rows(lnindex)("cMenulevel").ToString.Trim, ldt.Rows(lnindex)("cControlname").ToString.Trim, ldt.Rows(lnindex)("cCompcd").ToString.Trim)
                    End If
                Else
                    loDataTable.Rows.Add(ldt.Rows(lnindex)("nMenuindex"), Id, ldt.Rows(lnindex)("cCaptionprompt"), lnflag, ldt.Rows(lnindex)("nMenuindex"), ldt.Rows(lnindex)("cMenulevel").ToString.Trim, ldt.Rows(lnindex)("cControlname").ToString.Trim, ldt.Rows(lnindex)("cCompcd").ToString.Trim)
                End If

                ' The last-parent markers are updated after the current row is added, so a row is
                ' never its own parent.
                If ldt.Rows(lnindex)("cMenulevel").ToString.Trim.Length = 4 Then
                    SubId1 = ldt.Rows(lnindex)("nMenuindex")
                End If
                If ldt.Rows(lnindex)("cMenulevel").ToString.Trim.Length = 6 Then
                    Subid2 = ldt.Rows(lnindex)("nMenuindex")
                End If

            Next
            mnTotalRow = loDataTable.Rows.Count - 1
            ' The tree is built from Id and SubId. Rows with SubId 0 become roots when no row has
            ' Id 0.
            tlMenuRights.KeyFieldName = "Id"
            tlMenuRights.ParentFieldName = "SubId"
            tlMenuRights.DataSource = loDataTable.DefaultView
            tlMenuRights.OptionsView.ShowCheckBoxes = True
            tlMenuRights.Columns("Caption").Caption = "Description"
            tlMenuRights.OptionsBehavior.Editable = False
            tlMenuRights.Columns("Caption").AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
            tlMenuRights.Columns("YN").Visible = False
            tlMenuRights.Columns("IdNo").Visible = False
            tlMenuRights.Columns("SubIdNo").Visible = False
            tlMenuRights.Columns("Controlname").Visible = False
            tlMenuRights.Columns("cCompcd").Visible = False
            ' Checkboxes are hidden again in view mode. cmdEdit_Click shows them.
            tlMenuRights.OptionsView.ShowCheckBoxes = False
            tlMenuRights.ExpandAll()
            tlMenuRights.OptionsBehavior.AllowIncrementalSearch = True
            tlMenuRights.EndSort()
            tlMenuRights.OptionsBehavior.EnableFiltering = True
            ' Only root nodes are listed here. SetCheckBoxValue recurses, so every descendant also
            ' gets its check state from YN.
            For Index = 0 To tlMenuRights.Nodes.Count - 1
                If tlMenuRights.Nodes(Index).GetValue("YN") = "1" Then
                    tlMenuRights.Nodes(Index).CheckState = CheckState.Checked
                Else
                    tlMenuRights.Nodes(Index).CheckState = CheckState.Unchecked
                End If
                SetCheckBoxValue(tlMenuRights.Nodes(Index))
            Next
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#Region "Userwise menu"
    Private Sub setUserGrid()
        Dim lcquery As String = ""
        Try
            lcquery = ""
            ' Every operator starts with the literal flag 'N'. The real flags for a menu are
            ' loaded in tlMenuRights_FocusedNodeChanged.
            lcquery &= " Select tbluserlevel.coperator  as ""Operator"", 'N' as ""Restrict(Y/N)"""
            lcquery &= " From tbluserlevel tbluserlevel "
            lcquery &= " order by tbluserlevel.cOperator"
            modatatable = GetDataTable(lcquery)
            If Not modatatable Is Nothing Then
                ' With no operators, the grid is not bound, and both the Restrict editor and the
                ' read-only settings are skipped.
                If modatatable.Rows.Count > 0 Then
                    grConMenuDetails.DataSource = modatatable
                    grvwMenuDetails.OptionsBehavior.Editable = False
                    SetGridFeatures(grvwMenuDetails)
                    grvwMenuDetails.Columns("Operator").OptionsColumn.ReadOnly = True
                    grvwMenuDetails.Columns("Restrict(Y/N)").ColumnEdit = repoleYorN
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#Region "Set the cehckboxes value"
    ''' <summary>
    ''' Depth-first walk below the given node. Each child is checked when its YN is 1 and unchecked
    ''' otherwise; the node passed in is left as it is.
    ''' </summary>
    Private Sub SetCheckBoxValue(ByVal p_TreeListNode As DevExpress.XtraTreeList.Nodes.TreeListNode)
        Try
            For lnCount As Integer = 0 To p_TreeListNode.Nodes.Count - 1
                If p_TreeListNode.Nodes(lnCount).GetValue("YN") = "1" Then
                    p_TreeListNode.Nodes(lnCount).CheckState = CheckState.Checked
                Else
                    p_TreeListNode.Nodes(lnCount).CheckState = CheckState.Unchecked
                End If
                SetCheckBoxValue(p_TreeListNode.Nodes(lnCount))
            Next
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Gives every descendant of the node the same check state, at any depth.
    ''' </summary>
    Private Sub SetCheckedChildNodes(ByVal p_TreeListNode As DevExpress.XtraTreeList.Nodes.TreeListNode, ByVal p_CheckState As CheckState)
        Try
            For Index As Integer = 0 To p_TreeListNode.Nodes.Count - 1
                p_TreeListNode.Nodes(Index).CheckState = p_CheckState
                SetCheckedChildNodes(p_TreeListNode.Nodes(Index), p_CheckState)
            Next
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Walks up from a node. If any sibling's state differs from p_CheckState, the parent becomes
    ''' Indeterminate; otherwise the parent takes p_CheckState. It then repeats from the parent,
    ''' still comparing against the original p_CheckState.
    ''' </summary>
    Private Sub SetCheckedParentNodes(ByVal p_TreeListNode As DevExpress.XtraTreeList.Nodes.TreeListNode, ByVal p_CheckState As CheckState)
        Try
            If p_TreeListNode.ParentNode IsNot Nothing Then
                Dim b As Boolean = False
                Dim state As CheckState
                For Index As Integer = 0 To p_TreeListNode.ParentNode.Nodes.Count - 1
                    state = p_TreeListNode.ParentNode.Nodes(Index).CheckState
                    If Not p_CheckState.Equals(state) Then
                        b = Not b
                        Exit For
                    End If
                Next
                If b Then p_TreeListNode.ParentNode.CheckState = CheckState.Indeterminate Else _
                    p_TreeListNode.ParentNode.CheckState = p_CheckState
                SetCheckedParentNodes(p_TreeListNode.ParentNode, p_CheckState)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub tlMenuRights_AfterCheckNode(sender As Object, e As DevExpress.XtraTreeList.NodeEventArgs) Handles tlMenuRights.AfterCheckNode
        ' Checking or unchecking a node applies the same state to its whole subtree. Ancestors are
        ' not changed here.
        SetCheckedChildNodes(e.Node, e.Node.CheckState)
    End Sub

#End Region
#Region "Treelist Focus changed"
    Private Sub tlMenuRights_FocusedNodeChanged(sender As Object, e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles tlMenuRights.FocusedNodeChanged
        Try
            ' While editing, moving through the tree leaves the grid alone, so restrict flags the
            ' user has typed are kept.
            If mCuact = "I" Then Return
            Dim lnmenuindex, lccaption, lcquery, lcRestrict As String
            lnmenuindex = ""
            lccaption = ""
            lcRestrict = ""
            Dim ldt As DataTable = New DataTable
            Dim lni As String = ""
            If grvwMenuDetails.RowCount > 0 Then
                ' All operators are reset to "N" first. Operators that have no tblmenu row for the
                ' focused menu therefore show "N".
                For lnindex As Integer = 0 To grvwMenuDetails.RowCount - 1
                    grvwMenuDetails.SetRowCellValue(lnindex, "Restrict(Y/N)", "N")
                Next
            End If
            lnmenuindex = tlMenuRights.FocusedNode.GetValue("IdNo")
            If lnmenuindex Is Nothing Then Return
            grvwMenuDetails.ViewCaption = "Userwise Menu Setting" & " - " & tlMenuRights.FocusedNode.GetValue("Caption")
            lcquery = ""
            lcquery &= " Select tblmenu.coperator  as ""Operator"", tblmenu.crestrict as ""Restrict(Y/N)"""
            lcquery &= " From tblmenu "
            lcquery &= " where tblmenu.nmenuindex=" & lnmenuindex
            lcquery &= " order by coperator"
            ldt = GetDataTable(lcquery)
            If Not ldt Is Nothing Then
                If ldt.Rows.Count > 0 Then
                    For lnindex As Integer = 0 To ldt.Rows.Count - 1
                        lccaption = ldt.Rows(lnindex)("Operator").ToString.Trim
                        lcRestrict = ldt.Rows(lnindex)("Restrict(Y/N)").ToString.Trim
                        For i As Integer = 0 To grvwMenuDetails.RowCount - 1
                            ' The operator match is case-insensitive under Option Compare Text.
                            ' Each matching grid row gets that operator's crestrict value.
                            If grvwMenuDetails.GetRowCellValue(i, "Operator").ToString.Trim = lccaption Then
                                grvwMenuDetails.SetRowCellValue(i, "Restrict(Y/N)", lcRestrict)
                            End If
                        Next
                    Next
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region
#Region "Save Button Click"
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            ' Commits a cell still being edited in the grid, so its value is included in the CSV.
            grvwMenuDetails.CloseEditor()
            Dim lccsvfilename, lccsvBuffer As String
            If tlMenuRights.DataSource Is Nothing Then
                XtraMessageBox.Show("Nothing to save", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            ' Copies the checkbox state of every node, at any depth, into YN. The checks below and
            ' the CSV read YN, not the checkboxes.
            For Index As Integer = 0 To tlMenuRights.Nodes.Count - 1
                If tlMenuRights.Nodes(Index).CheckState = CheckState.Checked Then
                    tlMenuRights.Nodes(Index).SetValue("YN", 1)
                Else
                    tlMenuRights.Nodes(Index).SetValue("YN", 0)
                End If
                SetCheckedValue(tlMenuRights.Nodes(Index))
            Next
            Dim lnflag As Integer = 0
            For Index As Integer = 0 To loDataTable.Rows.Count - 1
                If loDataTable.Rows(Index)("YN").ToString.Trim = "1" Then
                    lnflag = 1
                    Exit For
                End If
            Next
            If lnflag = 0 Then
                XtraMessageBox.Show("No Menu is selected", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Return
            End If
            If XtraMessageBox.Show("Do You Want To Save?", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.No Then
                Return
            End If
            WaitForm.Instance("Saving...", Me) = True
            loDataTable.AcceptChanges()
            ' The name depends only on the current second, so saves made at second 7 of any minute
            ' all write "ccmusermenu_7.csv". The False argument overwrites any file already there.
            lccsvfilename = "CCMUSERMENU_" & Now.Second & ".CSV"
            lccsvfilename = lccsvfilename.ToLower()
            Dim loStreamWriter As New StreamWriter(gcLocalOutPutFolder & "\" & lccsvfilename, False, System.Text.Encoding.Default)
            lccsvBuffer = ""
            ' Writes one line for each pair of a checked menu row and a grid operator. Every
            ' checked menu gets the same restrict flags, namely the ones currently shown in the
            ' grid. For example, 3 checked menus and 4 operators give 12 lines, each ending in a
            ' comma.
            For Index As Integer = 0 To loDataTable.Rows.Count - 1
                If loDataTable.Rows(Index)("YN").ToString.Trim = "1" Then
                    For lnindex = 0 To grvwMenuDetails.RowCount - 1
                        lccsvBuffer = _
                        lccsvBuffer & loDataTable.Rows(Index)("Caption").ToString.Trim & "," & _
                                            grvwMenuDetails.GetRowCellValue(lnindex, "Restrict(Y/N)") & "," & _
                                            loDataTable.Rows(Index)("Controlname").ToString.Trim & "," & _
                                            loDataTable.Rows(Index)("IdNo").ToString.Trim & "," & _
                                            loDataTable.Rows(Index)("SubIdNo").ToString.Trim & "," & _
                                            loDataTable.Rows(Index)("cCompcd").ToString.Trim & "," & _
                                            grvwMenuDetails.GetRowCellValue(lnindex, "Operator").ToString.Trim & ","
                        loStreamWriter.WriteLine(lccsvBuffer)
                        lccsvBuffer = ""
                    Next
                End If
            Next
            ' A line made only of commas is written after the data rows, before the file is
            ' closed.
            loStreamWriter.WriteLine(",,,,,")
            loStreamWriter.Close()
            tlMenuRights.Columns("YN").Visible = False
            tlMenuRights.Columns("IdNo").Visible = False
            tlMenuRights.Columns("SubIdNo").Visible = False
            Ftptransfer(gcLocalOutPutFolder, lccsvfilename)
            Dim loCollection As ArrayList = New ArrayList
            ' Procedure arguments are passed as ¥-delimited descriptor strings. The file is
            ' referred to by name together with gcOutputfolder, not by the local path where it was
            ' written.
            loCollection.Add("oresult¥O¥C¥")
            loCollection.Add("iuact¥I¥C¥" & mCuact)
            loCollection.Add("icfilename¥I¥C¥" & lccsvfilename)
            loCollection.Add("icfiledirectory¥I¥C¥" & gcOutputfolder)
            Dim lcStrMsg As String
            Dim lcArrMsg As String()
            Cursor.Current = Cursors.WaitCursor
            lcStrMsg = LD_ExecProcedure("ZENSATRO.SP_USERWISEMENUSAVE", loCollection, gcUserId, gcUserPass, gcDataString(0), WindowsApplication1.ModDataCall.ServerOperation.LDCC)
            WaitForm.Instance("Loading...", Nothing) = False
            ' The reply is split on "~". Each branch below drops the first two characters of the
            ' text it shows.
            lcArrMsg = Split(lcStrMsg, "~")
            ' On this branch the form returns to view mode but keeps its current tree and grid
            ' contents; only the other branch reloads everything through Clearform.
            If Not lcStrMsg.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcArrMsg(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                mCuact = "L"
                cmdSave.Enabled = False
                cmdEdit.Enabled = True
                cmdExit.Enabled = True
                Cursor.Current = Cursors.Arrow
                Return
            End If
            XtraMessageBox.Show(lcStrMsg.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

            Clearform()
            Cursor.Current = Cursors.Arrow
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, frmMenu.mnuUserMenuSetting)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#Region "Set Checked value"
    ''' <summary>
    ''' Same depth-first walk as SetCheckBoxValue, in the other direction: it writes each
    ''' descendant's check state back into YN as 1 or 0.
    ''' </summary>
    Private Sub SetCheckedValue(ByVal p_TreeListNode As DevExpress.XtraTreeList.Nodes.TreeListNode)
        Try

            For lnCount As Integer = 0 To p_TreeListNode.Nodes.Count - 1
                If p_TreeListNode.Nodes(lnCount).CheckState = CheckState.Checked Then
                    p_TreeListNode.Nodes(lnCount).SetValue("YN", 1)
                Else
                    p_TreeListNode.Nodes(lnCount).SetValue("YN", 0)
                End If
                SetCheckedValue(p_TreeListNode.Nodes(lnCount))
            Next
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#Region "Form Clear"
    ''' <summary>
    ''' Reloads both views from the database and returns to view mode, so any unsaved checks and
    ''' flags are thrown away.
    ''' </summary>
    Private Sub Clearform()
        Try
            mCuact = "L"
            cmdExit.Enabled = True
            cmdSave.Enabled = False
            cmdEdit.Enabled = True
            SetMenuLevel()
            setUserGrid()
            grvwMenuDetails.ClearColumnsFilter()
            grvwMenuDetails.ClearSorting()
            cmdExit.Enabled = True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#Region "Focus changes"
    Private Sub grvwMenuDetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwMenuDetails.FocusedColumnChanged
        Try
            ' Acts only in edit mode and when a real data row is focused; negative handles belong
            ' to special rows.
            If Not mCuact = "I" Or grvwMenuDetails.FocusedRowHandle < 0 Then Return
            If e.PrevFocusedColumn.FieldName = "Restrict(Y/N)" Then
                Dim lnrowcount As Integer = grvwMenuDetails.FocusedRowHandle
                Dim lcrestrict As String
                ' The value is taken from the row above the focused row, or from row 0 when row 0
                ' is focused. For example, with row 3 focused, row 2's flag is read and, after
                ' confirmation, copied to rows 3 through the last row.
                lcrestrict = grvwMenuDetails.GetRowCellValue(Math.Max(lnrowcount - 1, 0), "Restrict(Y/N)").ToString.Trim
                If XtraMessageBox.Show("Mark this to all?", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    For lnindex = lnrowcount To grvwMenuDetails.RowCount - 1
                        grvwMenuDetails.SetRowCellValue(lnindex, "Restrict(Y/N)", lcrestrict)
                    Next
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#Region "Edit Button Click"
    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        Try
            ' Edit mode shows the tree checkboxes and unlocks the grid. Exit stays disabled until
            ' Save or Clearform enables it again.
            mCuact = "I"
            tlMenuRights.OptionsView.ShowCheckBoxes = True
            grvwMenuDetails.OptionsBehavior.Editable = True
            tlMenuRights.FocusedColumn = tlMenuRights.Columns("Caption")
            cmdSave.Enabled = True
            cmdEdit.Enabled = False
            cmdExit.Enabled = False
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Edit, frmMenu.mnuUserMenuSetting)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
End Class

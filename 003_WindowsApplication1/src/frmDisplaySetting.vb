' Lets a user pick a user name and edit, for each of three segments (back office, CDSL and NSDL),
' which menu entries are shown, using checkbox trees. Refresh (loadDisplaySetting) fetches each
' segment's rows for the chosen user, falling back to a default user's rows when none come back.
' It regroups the rows into local tables and binds them to three TreeLists, whose checks mirror
' the menuID column. A check click spreads down to every descendant and up through the ancestors;
' ResetDisplay copies the checks back into menuID, writes each table to a pipe-delimited text file
' and, on confirmation, transfers the files, runs a save procedure and reloads. Toolbar clicks
' raise private events that the form's own handlers catch, and closing is refused until the close
' confirmation sets a flag.
Option Compare Text
Imports System.Data.OleDb
Imports System.Data.OleDb.OleDbException
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports LdSchil.commenFunction
Imports System.Text
Imports System.IO
Imports WindowsApplication1.Chilkat
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTreeList.Nodes
''' <summary>
''' Form implementing IMenuDetails; its Menu property at the bottom ties it to the DisplayInfo item
''' of frmMenu.
''' </summary>
Public Class frmDisplaySetting

    Implements IMenuDetails

    ''' <summary>
    ''' Raised only from brMainMenu_ItemClick and handled inside this form: ResetDisplayClick runs
    ''' ResetDisplay, RefreshClick runs loadDisplaySetting, SaveClick runs savesetting and
    ''' CloseClick runs CloseForm.
    ''' </summary>
    Private Event ResetDisplayClick()
    Private Event RefreshClick()
    Private Event SaveClick()
    Private Event CloseClick()

    ''' <summary>
    ''' Starts False, so FormClosing cancels every close request until CloseForm sets it True after
    ''' the user answers Yes.
    ''' </summary>
    Dim FormCancel As Boolean
    ' LD Commen Toolbar Object Declaration Stated 
    Dim objcomFunc As LDcommonFunctions = New LDcommonFunctions
    ''' <summary>
    ''' Used once in Load to build the bar items on brMainMenu/Bar1 from a list of item names.
    ''' </summary>
    Dim objLdToolbar As LDToolBar = New LDToolBar

    ''' <summary>
    ''' Read only in the Cancel branch of ResetDisplay, which skips each one that is Nothing and
    ''' otherwise sets IsVisible to 0 on all its rows.
    ''' </summary>
    Dim objtblLdBackOfficeNew As DataTable
    Dim objtblLDCDSLNew As DataTable
    Dim objtblNSDLNew As DataTable
    ''' <summary>
    ''' Rebuilt on every refresh with the columns chID, OrderID, menuName, menuID, HasChild, Table1,
    ''' Table2, refcolumn and menuComment, then bound to the matching tree; ResetDisplay reads them
    ''' back to write the text files.
    ''' </summary>
    Dim objtblLdBackOffice As DataTable
    Dim objtblLDCDSL As DataTable
    Dim objtblLdNsdl As DataTable
    Dim objtblLdMtf As DataTable

    Dim strSupdate As String
    ''' <summary>
    ''' Set to an empty string when the form loads and to "DISPLAYSETTING" in ResetDisplay, which
    ''' sends it to the save procedure as the MODE parameter.
    ''' </summary>
    Dim strAllQry As String
    ''' <summary>
    ''' File names set in ResetDisplay, lowercased once their file is written, then passed to
    ''' TransferFile and sent as BOFILE, CDSLFILE and NSDLFILE.
    ''' </summary>
    Dim strAllqryLdBackOffice As String
    Dim strAllqryLdCdsl As String
    Dim strAllqryLdNsdl As String
    Dim strAllqryLdMtf As String

    ''' <summary>
    ''' Holds the last row index of the table built most recently, so after a full refresh it
    ''' reflects the NSDL table.
    ''' </summary>
    Dim intRowCount As Integer
    ''' <summary>
    ''' Its getDisplaySetting is called with mode 1 for the user lookup, mode 2 in savesetting and
    ''' mode 3 to fetch each segment's menu rows; every returned string is passed on to a dataset
    ''' helper.
    ''' </summary>
    Dim objMasterOther As TORVEDOR.clsMasterother = New TORVEDOR.clsMasterother

    Public Sub New()
        ' The wait form is shown before the controls are created; it is hidden again at the end of
        ' a successful Load.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fills the leUserName lookup: the mode 1 call returns a string that FillLookUp runs against
    ''' the current connection settings.
    ''' </summary>
    Private Sub loaduserLd()
        Try
            Dim strResult As String = objMasterOther.getDisplaySetting(intUcode, 1, "", "", "", strSerURLCCM)
            Dim strRet As String = FillLookUp(leUserName, strResult, ClsUserId, Usrpwd, Returncon(0), Nothing, strSerURLCCM)
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Requests a mode 2 result for each segment for the selected user and hands the three results,
    ''' as one dataset, to the shared parse routine.
    ''' </summary>
    Private Sub savesetting() Handles Me.SaveClick
        ' And evaluates all three tests, so the message appears only when none of the trees has
        ' been bound yet, which is the state before any refresh.
        If tlLdBackOffice.DataSource Is Nothing And tlLDCDSL.DataSource Is Nothing And tlLdNSDL.DataSource Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Records not Found!", "C.C.M. " + Me.Text)
        Else
            Dim ArrRights As New ArrayList
            Dim objResultDs As New DataSet
            Try
                Dim strResult As String = ""

                ' The calls run in the order back office, CDSL, NSDL, and ArrRights keeps that
                ' order.
                strResult = objMasterOther.getDisplaySetting(intUcode, 2, leUserName.Text.Trim, arrDbInfo(16), GlobalBackOffice, strSerURLCCM)
                ArrRights.Add(strResult)

                strResult = objMasterOther.getDisplaySetting(intUcode, 2, leUserName.Text.Trim, arrDbInfo(16), GlobalCDSL, strSerURLCCM)
                ArrRights.Add(strResult)

                strResult = objMasterOther.getDisplaySetting(intUcode, 2, leUserName.Text.Trim, arrDbInfo(16), GlobalNSDL, strSerURLCCM)
                ArrRights.Add(strResult)

                Dim strError As String = String.Empty
                ' The table names passed next are matched to the dataset in the same order the
                ' three results were added.
                objResultDs = clsGenrateDataset.genrateDatasetNew(ArrRights, strError)
                SecurityAndValidationCommon.GetParseCall(objResultDs, Me, True, Nothing, New String() {"BackOffice", "CDSL", "NSDL"}, False, True)

            Catch Excep As Exception
                ErrorMsg(Excep, Me)

            Finally
                ' Runs on success or failure, disposing the dataset built from the three results.
                ArrRights = Nothing
                If objResultDs IsNot Nothing Then objResultDs.Dispose()

            End Try
        End If
    End Sub

    ''' <summary>
    ''' The form closes only through this path: after a Yes, FormCancel lets FormClosing pass, and
    ''' the listed frmMenu items are enabled again first.
    ''' </summary>
    Private Sub CloseForm() Handles Me.CloseClick
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to close?", "C.C.M. " + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                FormCancel = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .DisplayInfo.Enabled = True
                End With
                ' Raises FormClosing, which now lets the close go ahead because FormCancel is
                ' True.
                Me.Close()
            End If
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Receives Escape only because Load sets KeyPreview; pressing it enables the Refresh item
    ''' again after a load has disabled it.
    ''' </summary>
    Private Sub frmDisplaySetting_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                For Each lbarbutton In brMainMenu.Items
                    If lbarbutton.Name = "BtnRefresh" Then
                        lbarbutton.Enabled = True
                    End If
                Next
            End If

        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

    Private Sub frmDisplaySetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Called again after the toolbar is built; with the window close button disabled, btnClose
        ' is the way the form is closed.
        objcomFunc.LD_DisableCloseButton(Me.Handle)
        Try
            Me.Top = 0
            Me.Left = 0
            Me.KeyPreview = True

            Dim ArrMenuName As New ArrayList
            Dim StrQry As String = ""

            ' Item names handed to the toolbar builder, which creates the bar items whose names
            ' brMainMenu_ItemClick then switches on.
            With ArrMenuName
                .Add("BtnDisplaySetting")
                .Add("Separator")
                .Add("btnHelp")
                .Add("btnClose")

            End With

            objLdToolbar.LD_ToolBar(Me, brMainMenu, Bar1, ArrMenuName)


            objcomFunc.LD_DisableCloseButton(Me.Handle)
            '' Localizing Control Properties 

            strSupdate = UCase(ClsUserId)
            ' The lookup starts on the logged-in user, uppercased.
            leUserName.Text = UCase(ClsUserId)
            leUserName.Enabled = True
            ' Every bar item is enabled except Refresh, which stays off until
            ' leUserName_Validating or Escape enables it; each Tag is set to the item's name.
            For Each lbarbutton In brMainMenu.Items
                If lbarbutton.Name = "BtnRefresh" Then
                    lbarbutton.Enabled = False
                Else
                    lbarbutton.Enabled = True
                End If
                lbarbutton.Tag = lbarbutton.Name
            Next

            ' Fills the user lookup before the tab pages are enabled according to the rights
            ' flags.
            Call loaduserLd()


            ' The three flags are compared case-insensitively because of Option Compare Text, so
            ' "y" enables a page as well.
            If strBackOfficeRight = "Y" Then
                Me.tpLdBackOffice.Enabled = True
            Else
                Me.tpLdBackOffice.Enabled = False
            End If
            If strCdslRight = "Y" Then
                Me.tpLdCdsl.Enabled = True
            Else
                Me.tpLdCdsl.Enabled = False
            End If


            If strNsdlRight = "Y" Then
                Me.XtraTabPage3.Enabled = True
            Else
                Me.XtraTabPage3.Enabled = False
            End If

            strAllQry = ""
            ' Hides the wait form opened in the constructor.
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the check of every descendant of parentNode from its own menuID: 1 gives Checked and
    ''' anything else gives Unchecked, with no Indeterminate state; it is the reverse of
    ''' CheckChildValue.
    ''' </summary>
    Private Sub checkChildNode(ByVal parentNode As TreeListNode)
        Dim i As Integer
        For i = 0 To parentNode.Nodes.Count - 1
            If parentNode.Nodes(i).GetValue("menuID") = "1" Then
                parentNode.Nodes(i).CheckState = CheckState.Checked

            Else
                parentNode.Nodes(i).CheckState = CheckState.Unchecked

            End If
            checkChildNode(parentNode.Nodes(i))
        Next
    End Sub

    ''' <summary>
    ''' Pushes one state onto every descendant, depth first; called after a click so a parent's new
    ''' state covers its whole subtree.
    ''' </summary>
    Private Sub CheckChild(ByVal parentNode As TreeListNode, ByVal nodeState As CheckState)
        Dim i As Integer
        For i = 0 To parentNode.Nodes.Count - 1
            parentNode.Nodes(i).CheckState = nodeState
            CheckChild(parentNode.Nodes(i), nodeState)
        Next

    End Sub

    ''' <summary>
    ''' Walks up from currentNode. At each level the parent becomes nodeState if every child of that
    ''' parent has that state, and Indeterminate otherwise. Example: checking one of two unchecked
    ''' siblings makes the parent Indeterminate; at the next level up that Indeterminate parent
    ''' differs from Checked, so the grandparent becomes Indeterminate too, and so on up to the
    ''' root.
    ''' </summary>
    Private Sub CheckParent(ByVal currentNode As TreeListNode, ByVal nodeState As CheckState)

        If Not currentNode.ParentNode Is Nothing Then
            Dim b As Boolean = False
            Dim state As CheckState
            Dim i As Integer

            ' Stops at the first child whose state differs; b flips from False to True only once,
            ' because of the Exit For.
            For i = 0 To currentNode.ParentNode.Nodes.Count - 1
                state = currentNode.ParentNode.Nodes(i).CheckState
                If Not (nodeState.Equals(state)) Then
                    b = Not b
                    Exit For
                End If
            Next i
            If b Then
                currentNode.ParentNode.CheckState = CheckState.Indeterminate
            Else
                currentNode.ParentNode.CheckState = nodeState
            End If
            CheckParent(currentNode.ParentNode, nodeState)
        End If

    End Sub

    ''' <summary>
    ''' Any close, including one started by the system, is cancelled while FormCancel is False.
    ''' </summary>
    Private Sub frmDisplaySetting_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        Try
            'If flag is false then close is not allowed 
            If FormCancel = False Then
                e.Cancel = True 'Do not allow to close 
            End If

        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after BeforeCheckNode has fixed the new state; descendants are updated first, then
    ''' ancestors, so CheckParent sees the final state of the clicked node's siblings.
    ''' </summary>
    Private Sub tlLdBackOffice_AfterCheckNode(sender As Object, e As DevExpress.XtraTreeList.NodeEventArgs) Handles tlLdBackOffice.AfterCheckNode
        CheckChild(e.Node, e.Node.CheckState)
        CheckParent(e.Node, e.Node.CheckState)
    End Sub

    ''' <summary>
    ''' Turns the click into a two-state toggle: Checked becomes Unchecked, and Unchecked or
    ''' Indeterminate becomes Checked, so a click never leaves a node Indeterminate.
    ''' </summary>
    Private Sub tlLdBackOffice_BeforeCheckNode(sender As Object, e As DevExpress.XtraTreeList.CheckNodeEventArgs) Handles tlLdBackOffice.BeforeCheckNode
        If e.PrevState = CheckState.Checked Then
            e.State = CheckState.Unchecked
        Else
            e.State = CheckState.Checked
        End If
    End Sub

    ''' <summary>
    ''' The CDSL tree uses the same down-then-up propagation as the back office tree.
    ''' </summary>
    Private Sub tlLDCDSL_AfterCheckNode(sender As Object, e As DevExpress.XtraTreeList.NodeEventArgs) Handles tlLDCDSL.AfterCheckNode
        CheckChild(e.Node, e.Node.CheckState)
        CheckParent(e.Node, e.Node.CheckState)
    End Sub

    ''' <summary>
    ''' The same two-state toggle as the back office tree.
    ''' </summary>
    Private Sub tlLDCDSL_BeforeCheckNode(sender As Object, e As DevExpress.XtraTreeList.CheckNodeEventArgs) Handles tlLDCDSL.BeforeCheckNode
        If e.PrevState = CheckState.Checked Then
            e.State = CheckState.Unchecked
        Else
            e.State = CheckState.Checked
        End If
    End Sub

    ''' <summary>
    ''' The NSDL tree uses the same down-then-up propagation as the back office tree.
    ''' </summary>
    Private Sub tlLdNSDL_AfterCheckNode(sender As Object, e As DevExpress.XtraTreeList.NodeEventArgs) Handles tlLdNSDL.AfterCheckNode
        CheckChild(e.Node, e.Node.CheckState)
        CheckParent(e.Node, e.Node.CheckState)
    End Sub

    ''' <summary>
    ''' The same two-state toggle as the back office tree.
    ''' </summary>
    Private Sub tlLdNSDL_BeforeCheckNode(sender As Object, e As DevExpress.XtraTreeList.CheckNodeEventArgs) Handles tlLdNSDL.BeforeCheckNode
        If e.PrevState = CheckState.Checked Then
            e.State = CheckState.Unchecked
        Else
            e.State = CheckState.Checked
        End If
    End Sub

    ''' <summary>
    ''' Writes each descendant's check back into menuID, 1 for Checked and 0 for Unchecked or
    ''' Indeterminate, so a partly checked parent is saved as 0.
    ''' </summary>
    Private Sub CheckChildValue(ByVal parentNode As TreeListNode)
        Dim i As Integer
        For i = 0 To parentNode.Nodes.Count - 1
            If parentNode.Nodes(i).CheckState = CheckState.Checked Then
                parentNode.Nodes(i).SetValue("menuID", 1)

            Else
                parentNode.Nodes(i).SetValue("menuID", 0)
            End If
            CheckChildValue(parentNode.Nodes(i))
        Next
    End Sub

    ''' <summary>
    ''' Any non-empty text in the lookup enables Refresh; clearing it does not disable Refresh.
    ''' </summary>
    Private Sub leUserName_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leUserName.Validating
        Dim lBarbutton As Object
        If leUserName.Text <> "" Then
            For Each lBarbutton In brMainMenu.Items
                If lBarbutton.Name = "BtnRefresh" Then
                    lBarbutton.Enabled = True
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Item names are compared case-insensitively under Option Compare Text; names that match none
    ''' of the cases do nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "mnuResetDisplay"
                    RaiseEvent ResetDisplayClick()
                Case "BtnRefresh"
                    RaiseEvent RefreshClick()
                Case "btnSave"
                    RaiseEvent SaveClick()
                Case "btnClose"
                    RaiseEvent CloseClick()
            End Select


        Catch ex As Exception
            ErrorMsg(ex, Me)
        End Try
    End Sub

#Region " load record on grid "

    ''' <summary>
    ''' Syncs the three trees' checks into their tables, writes one text file per segment, then asks
    ''' whether to save. Yes transfers the files and runs SAVEDISPLAYSETTING, No only closes the
    ''' prompt, and Cancel clears IsVisible in the New tables.
    ''' </summary>
    Private Sub ResetDisplay() Handles Me.ResetDisplayClick
        Dim stwBackOffice, stwCdsl, stwNsdl As StreamWriter
        Dim strResult As String
        Dim str_text As String

        Try
            ' Before the first refresh none of the trees is bound, so there is nothing to write.
            If tlLdBackOffice.DataSource Is Nothing And tlLDCDSL.DataSource Is Nothing And tlLdNSDL.DataSource Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Records not Found!", "C.C.M. " & Me.Text)
                Exit Sub
            End If

            strAllQry = "DISPLAYSETTING"
            strAllqryLdBackOffice = "LdBackOffice.txt"
            strAllqryLdCdsl = "LdCdsl.txt"
            strAllqryLdNsdl = "LdNsdl.txt"

            ' Each file is created or overwritten (append is False) in the application folder
            ' using the system's default ANSI encoding.
            stwBackOffice = New StreamWriter(strAppPath & "\" & strAllqryLdBackOffice, False, Encoding.Default)
            stwCdsl = New StreamWriter(strAppPath & "\" & strAllqryLdCdsl, False, Encoding.Default)
            stwNsdl = New StreamWriter(strAppPath & "\" & strAllqryLdNsdl, False, Encoding.Default)

            Try
                'back office
                str_text = ""
                ' The menuID, HasChild and Table1 columns are shown while the node values are
                ' written and hidden again after the file is done.
                tlLdBackOffice.ExpandAll()
                tlLdBackOffice.Columns("menuID").Visible = True
                tlLdBackOffice.Columns("HasChild").Visible = True
                tlLdBackOffice.Columns("Table1").Visible = True
                ' Only top-level nodes are handled here; CheckChildValue covers each subtree.
                For intNode As Integer = 0 To tlLdBackOffice.Nodes.Count - 1
                    If tlLdBackOffice.Nodes(intNode).CheckState = CheckState.Checked Then
                        tlLdBackOffice.Nodes(intNode).SetValue("menuID", 1)
                    Else
                        tlLdBackOffice.Nodes(intNode).SetValue("menuID", 0)
                    End If
                    CheckChildValue(tlLdBackOffice.Nodes(intNode))
                Next
                ' Commits the values written through the tree nodes so that the rows read below
                ' carry the edited menuID.
                objtblLdBackOffice.AcceptChanges()
                strAllqryLdBackOffice = strAllqryLdBackOffice.ToLower
                For intRow As Integer = 0 To objtblLdBackOffice.Rows.Count - 1
                    ' Each row becomes menuName|Y or
                    ' N|Table2|HasChild|Table1|Table2|refcolumn|menuComment|. Example: a row with
                    ' menuName Alpha, menuID 1, Table2 T1, HasChild 1 and Table1 "  0" gives
                    ' "Alpha|Y|T1|1|0|T1|||". The last two fields come out empty because the rows
                    ' were added with only seven values.
                    str_text = str_text & (objtblLdBackOffice.Rows(intRow)("menuName").ToString.Trim & "|" & IIf(objtblLdBackOffice.Rows(intRow)("menuID").ToString.Trim = "1", "Y", "N") & "|" & objtblLdBackOffice.Rows(intRow)("Table2").ToString.Trim & "|" & objtblLdBackOffice.Rows(intRow)("HasChild").ToString.Trim & "|" & objtblLdBackOffice.Rows(intRow)("Table1").ToString.Trim & "|" & objtblLdBackOffice.Rows(intRow)("Table2").ToString.Trim & "|" & objtblLdBackOffice.Rows(intRow)("refcolumn").ToString.Trim & "|" & objtblLdBackOffice.Rows(intRow)("menuComment").ToString.Trim & "|")
                    stwBackOffice.WriteLine(str_text)
                    str_text = ""
                Next
                ' A literal EOF line closes each file after the data rows.
                stwBackOffice.WriteLine("EOF")
                stwBackOffice.Close()
                tlLdBackOffice.Columns("menuID").Visible = False
                tlLdBackOffice.Columns("HasChild").Visible = False
                tlLdBackOffice.Columns("Table1").Visible = False

                'cdsl
                str_text = ""
                tlLDCDSL.ExpandAll()
                tlLDCDSL.Columns("menuID").Visible = True
                tlLDCDSL.Columns("HasChild").Visible = True
                tlLDCDSL.Columns("Table1").Visible = True
                For intNode As Integer = 0 To tlLDCDSL.Nodes.Count - 1
                    If tlLDCDSL.Nodes(intNode).CheckState = CheckState.Checked Then
                        tlLDCDSL.Nodes(intNode).SetValue("menuID", 1)
                    Else
                        tlLDCDSL.Nodes(intNode).SetValue("menuID", 0)
                    End If
                    CheckChildValue(tlLDCDSL.Nodes(intNode))
                Next
                objtblLDCDSL.AcceptChanges()
                strAllqryLdCdsl = strAllqryLdCdsl.ToLower
                For intRow As Integer = 0 To objtblLDCDSL.Rows.Count - 1
                    str_text = str_text & (objtblLDCDSL.Rows(intRow)("menuName").ToString.Trim & "|" & IIf(objtblLDCDSL.Rows(intRow)("menuID").ToString.Trim = "1", "Y", "N") & "|" & objtblLDCDSL.Rows(intRow)("Table2").ToString.Trim & "|" & objtblLDCDSL.Rows(intRow)("HasChild").ToString.Trim & "|" & objtblLDCDSL.Rows(intRow)("Table1").ToString.Trim & "|" & objtblLDCDSL.Rows(intRow)("Table2").ToString.Trim & "|" & objtblLDCDSL.Rows(intRow)("refcolumn").ToString.Trim & "|" & objtblLDCDSL.Rows(intRow)("menuComment").ToString.Trim & "|")
                    stwCdsl.WriteLine(str_text)
                    str_text = ""
                Next
                stwCdsl.WriteLine("EOF")
                stwCdsl.Close()
                tlLDCDSL.Columns("menuID").Visible = False
                tlLDCDSL.Columns("HasChild").Visible = False
                tlLDCDSL.Columns("Table1").Visible = False

                'nsdl
                tlLdNSDL.ExpandAll()
                tlLdNSDL.Columns("menuID").Visible = True
                tlLdNSDL.Columns("HasChild").Visible = True
                tlLdNSDL.Columns("Table1").Visible = True
                For intNode As Integer = 0 To tlLdNSDL.Nodes.Count - 1
                    If tlLdNSDL.Nodes(intNode).CheckState = CheckState.Checked Then
                        tlLdNSDL.Nodes(intNode).SetValue("menuID", 1)
                    Else
                        tlLdNSDL.Nodes(intNode).SetValue("menuID", 0)
                    End If
                    CheckChildValue(tlLdNSDL.Nodes(intNode))
                Next
                objtblLdNsdl.AcceptChanges()
                strAllqryLdNsdl = strAllqryLdNsdl.ToLower
                For intRow As Integer = 0 To objtblLdNsdl.Rows.Count - 1
                    str_text = str_text & (objtblLdNsdl.Rows(intRow)("menuName").ToString.Trim & "|" & IIf(objtblLdNsdl.Rows(intRow)("menuID").ToString.Trim = "1", "Y", "N") & "|" & objtblLdNsdl.Rows(intRow)("Table2").ToString.Trim & "|" & objtblLdNsdl.Rows(intRow)("HasChild").ToString.Trim & "|" & objtblLdNsdl.Rows(intRow)("Table1").ToString.Trim & "|" & objtblLdNsdl.Rows(intRow)("Table2").ToString.Trim & "|" & objtblLdNsdl.Rows(intRow)("refcolumn").ToString.Trim & "|" & objtblLdNsdl.Rows(intRow)("menuComment").ToString.Trim & "|")
                    stwNsdl.WriteLine(str_text)
                    str_text = ""
                Next
                stwNsdl.WriteLine("EOF")
                stwNsdl.Close()
                tlLdNSDL.Columns("menuID").Visible = False
                tlLdNSDL.Columns("HasChild").Visible = False
                tlLdNSDL.Columns("Table1").Visible = False

            Catch ex As Exception
                ErrorMsg(ex, Me)
            End Try

            ' Compared with the numeric DialogResult values: 6 is Yes and 2 is Cancel, so No
            ' matches neither branch.
            strResult = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to save the display settings?", "C.C.M. " & Me.Text, MessageBoxButtons.YesNoCancel)
            If strResult = 6 Then
                ' Stops at the first file that fails to transfer, and later files and the
                ' procedure are skipped.
                If Not TransferFile(strAppPath, strAllqryLdBackOffice) Then Exit Sub
                If Not TransferFile(strAppPath, strAllqryLdCdsl) Then Exit Sub
                If Not TransferFile(strAppPath, strAllqryLdNsdl) Then Exit Sub

                ' The wait form is hidden again before the procedure runs.
                WaitForm.Instance("Saving...", Me) = True
                Dim ArrParam As New ArrayList
                Dim strRet As String
                With ArrParam
                    .Add("DISPLAYSETTING")
                    .Add("MODE=" & strAllQry)
                    .Add("USERNAME=" & UCase(Trim(leUserName.Text)))
                    .Add("BOFILE=" & strAllqryLdBackOffice)
                    .Add("CDSLFILE=" & strAllqryLdCdsl)
                    .Add("NSDLFILE=" & strAllqryLdNsdl)
                    .Add("TERMINAL=" & strTerminalId)
                End With
                WaitForm.Instance("Loading...", Nothing) = False

                ' The reply starts with a two-character status; "00" means success, and the text
                ' after it is the message shown in both cases.
                strRet = clsGenrateDataset.ExecuteProcedure("SAVEDISPLAYSETTING", ArrParam, ClsUserId, Usrpwd, Returncon(0), 1)
                If strRet.Substring(0, 2) <> "00" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(strRet.Substring(2), "C.C.M. " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                DevExpress.XtraEditors.XtraMessageBox.Show(strRet.Substring(2), "C.C.M. " & Me.Text, MessageBoxButtons.OK)
                ' After a successful save the trees are rebuilt from the server, which also
                ' disables Refresh again.
                loadDisplaySetting()

            ElseIf strResult = 2 Then
                If objtblLdBackOfficeNew IsNot Nothing Then
                    For lngRow As Long = 0 To objtblLdBackOfficeNew.Rows.Count - 1
                        objtblLdBackOfficeNew.Rows(lngRow)("IsVisible") = 0
                    Next
                End If
                If objtblLDCDSLNew IsNot Nothing Then
                    For lngRow As Long = 0 To objtblLDCDSLNew.Rows.Count - 1
                        objtblLDCDSLNew.Rows(lngRow)("IsVisible") = 0
                    Next
                End If
                If objtblNSDLNew IsNot Nothing Then
                    For lngRow As Long = 0 To objtblNSDLNew.Rows.Count - 1
                        objtblNSDLNew.Rows(lngRow)("IsVisible") = 0
                    Next
                End If
            End If

        Catch exp As Exception
            ErrorMsg(exp, Me)
        End Try
    End Sub

#End Region

#Region "loadDisplaySetting"

    ''' <summary>
    ''' Builds the three trees in turn for the chosen user. Each segment follows the same steps:
    ''' fetch rows, fall back to a default user when none come back, regroup them into a fresh
    ''' table, bind it, then set checks from menuID.
    ''' </summary>
    Private Sub loadDisplaySetting() Handles Me.RefreshClick
        Dim strResult As String
        Dim strError As String
        Dim ldtmdbdata As DataTable
        Dim ldtCdslData As DataTable
        Dim ldtNsdlData As DataTable
        Dim iParentCount As Integer
        Dim lchildCount As Integer
        Dim lstrNodeName As String
        Dim lintMenuId As Integer
        Dim LStrchildTable As String
        Dim LStrparenttable As String
        Dim LStrPrevTable As String
        Dim lintFormID As Integer

        Try
            strError = ""
            ldtmdbdata = New DataTable
            intRowCount = 0

            ' Nothing is fetched without a user name; the tree bindings from earlier stay as they
            ' are.
            If leUserName.Text.ToString.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Select User Name!", "C.C.M. " + Me.Text)
                leUserName.Focus()
                Exit Sub
            End If

            'back office
            strResult = objMasterOther.getDisplaySetting(intUcode, 3, leUserName.Text.Trim, arrDbInfo(16), GlobalBackOffice, strSerURLCCM)
            ' The mode 3 result string is run into a DataTable; strError receives any error text
            ' from the helper.
            ldtmdbdata = clsGenrateDataset.genrateDataTable(strResult, ClsUserId, Usrpwd, Returncon(0), strError, strSerURLCCM)
            If ldtmdbdata IsNot Nothing Then
                ' An empty result, but not a null one, is retried with the ADMIN rows.
                If ldtmdbdata.Rows.Count = 0 Then
                    strResult = objMasterOther.getDisplaySetting(intUcode, 3, "ADMIN", arrDbInfo(16), GlobalBackOffice, strSerURLCCM)
                    ldtmdbdata = clsGenrateDataset.genrateDataTable(strResult, ClsUserId, Usrpwd, Returncon(0), strError, strSerURLCCM)
                End If
            End If

            ' A null result becomes an empty table, so the loop below adds no rows and an empty
            ' tree is bound.
            If ldtmdbdata Is Nothing Then ldtmdbdata = New DataTable
            ' A new table replaces the previous one on every refresh, so earlier edits that were
            ' not saved are dropped.
            objtblLdBackOffice = New DataTable
            With objtblLdBackOffice
                .Columns.Add("chID", GetType(Integer))
                .Columns.Add("OrderID", GetType(Integer))
                .Columns.Add("menuName", GetType(String))
                .Columns.Add("menuID", GetType(Integer))
                .Columns.Add("HasChild", GetType(Integer))
                .Columns.Add("Table1", GetType(String))
                .Columns.Add("Table2", GetType(String))
                .Columns.Add("refcolumn", GetType(String))
                .Columns.Add("menuComment", GetType(String))
            End With

            iParentCount = 0
            lchildCount = 0
            LStrchildTable = ""
            LStrparenttable = ""
            LStrPrevTable = ""
            lintFormID = 0

            ' Rows are grouped by runs of equal menuComment, compared case-insensitively under
            ' Option Compare Text. Example: comments A, A, B give chID 1/OrderID 0, chID 2/OrderID
            ' 1, chID 3/OrderID 0. Each chID is simply the row's position starting at 1.
            For lpCounter As Integer = 0 To ldtmdbdata.Rows.Count - 1
                LStrchildTable = ldtmdbdata.Rows(lpCounter)("menuComment").ToString
                ' Under VB string rules, a string compared with Nothing is compared with an empty
                ' string, so a blank or whitespace refcolumn falls back to table2 for the first
                ' row of a run.
                If ldtmdbdata.Rows(lpCounter)("refcolumn").ToString.Trim <> Nothing Then
                    LStrparenttable = ldtmdbdata.Rows(lpCounter)("refcolumn").ToString
                Else
                    LStrparenttable = ldtmdbdata.Rows(lpCounter)("table2").ToString
                End If

                ' menuord from the source row becomes menuID, which later decides the initial
                ' check (1 means checked).
                lintMenuId = ldtmdbdata.Rows(lpCounter)("menuord")

                ' The first row of a run starts a group: OrderID is lchildCount (0), and
                ' lintFormID remembers this row's chID for the rows that follow.
                If LStrPrevTable <> LStrchildTable Then
                    lchildCount = 0
                    iParentCount = iParentCount + 1
                    lintFormID = iParentCount

                    lstrNodeName = "  " + lchildCount.ToString.Trim

                    ' Only seven values are supplied, filling chID through Table2 in column order;
                    ' refcolumn and menuComment stay empty in this table.
                    objtblLdBackOffice.Rows.Add(iParentCount, lchildCount, LStrparenttable, lintMenuId, ldtmdbdata.Rows(lpCounter)("HasChild"), lstrNodeName, ldtmdbdata.Rows(lpCounter)("Table2").ToString.Trim)

                Else
                    ' A follow-on row in the same run takes the group's first chID as its OrderID
                    ' and always uses table2 as its name.
                    iParentCount = iParentCount + 1

                    ' lchildCount is 0 here, so the name reads "  0  " followed by the group's
                    ' first chID, for example "  0  1".
                    lstrNodeName = "  " + lchildCount.ToString.Trim + "  " + lintFormID.ToString.Trim

                    Dim newRow As DataRow = objtblLdBackOffice.Rows.Add(iParentCount, lintFormID, ldtmdbdata.Rows(lpCounter)("table2"), lintMenuId, ldtmdbdata.Rows(lpCounter)("HasChild"), lstrNodeName, ldtmdbdata.Rows(lpCounter)("Table2").ToString.Trim)
                End If

                LStrPrevTable = ldtmdbdata.Rows(lpCounter)("menuComment").ToString
            Next

            intRowCount = objtblLdBackOffice.Rows.Count - 1
            With tlLdBackOffice
                ' chID is the key field the tree uses for each node.
                .KeyFieldName = "chID"
                .DataSource = objtblLdBackOffice.DefaultView
                .OptionsView.ShowCheckBoxes = True
                .Columns("menuName").Caption = "Menu Name"
                .Columns("menuName").OptionsColumn.ReadOnly = True
                .Columns("menuName").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                .Columns("menuID").Visible = False
                .Columns("HasChild").Visible = False
                .Columns("Table1").Visible = False
                .Columns("Table2").Visible = False
                .Columns("refcolumn").Visible = False
                .Columns("menuComment").Visible = False
                .Columns("OrderID").Visible = False
                .ExpandAll()
            End With

            ' Top-level checks come from menuID; checkChildNode then sets every descendant the
            ' same way.
            For intNode As Integer = 0 To tlLdBackOffice.Nodes.Count - 1
                If tlLdBackOffice.Nodes(intNode).GetValue("menuID") = "1" Then
                    tlLdBackOffice.Nodes(intNode).CheckState = CheckState.Checked
                Else
                    tlLdBackOffice.Nodes(intNode).CheckState = CheckState.Unchecked
                End If
                checkChildNode(tlLdBackOffice.Nodes(intNode))
            Next

            'cdsl
            ldtCdslData = New DataTable
            ' The CDSL tree is built with the same steps as the back office one.
            strResult = objMasterOther.getDisplaySetting(intUcode, 3, leUserName.Text.ToString, arrDbInfo(16), GlobalCDSL, strSerURLCCM)
            ldtCdslData = clsGenrateDataset.genrateDataTable(strResult, ClsUserId, Usrpwd, Returncon(0), strError, strSerURLCCM)
            If ldtCdslData IsNot Nothing Then
                If ldtCdslData.Rows.Count = 0 Then
                    ' The CDSL fallback uses the SUPERADMIN rows, while the other two segments
                    ' fall back to ADMIN.
                    strResult = objMasterOther.getDisplaySetting(intUcode, 3, "SUPERADMIN", arrDbInfo(16), GlobalCDSL, strSerURLCCM)
                    ldtCdslData = clsGenrateDataset.genrateDataTable(strResult, ClsUserId, Usrpwd, Returncon(0), strError, strSerURLCCM)
                End If
            End If

            If ldtCdslData Is Nothing Then ldtCdslData = New DataTable
            objtblLDCDSL = New DataTable
            With objtblLDCDSL
                .Columns.Add("chID", GetType(Integer))
                .Columns.Add("OrderID", GetType(Integer))
                .Columns.Add("menuName", GetType(String))
                .Columns.Add("menuID", GetType(Integer))
                .Columns.Add("HasChild", GetType(Integer))
                .Columns.Add("Table1", GetType(String))
                .Columns.Add("Table2", GetType(String))
                .Columns.Add("refcolumn", GetType(String))
                .Columns.Add("menuComment", GetType(String))
            End With

            iParentCount = 0
            lchildCount = 0
            LStrchildTable = ""
            LStrparenttable = ""
            LStrPrevTable = ""
            lintFormID = 0

            For lpCounter As Integer = 0 To ldtCdslData.Rows.Count - 1
                LStrchildTable = ldtCdslData.Rows(lpCounter)("menuComment").ToString
                If ldtCdslData.Rows(lpCounter)("refcolumn").ToString.Trim <> Nothing Then
                    LStrparenttable = ldtCdslData.Rows(lpCounter)("refcolumn").ToString
                Else
                    LStrparenttable = ldtCdslData.Rows(lpCounter)("table2").ToString
                End If

                lintMenuId = ldtCdslData.Rows(lpCounter)("menuord")

                If LStrPrevTable <> LStrchildTable Then
                    lchildCount = 0
                    iParentCount = iParentCount + 1
                    lintFormID = iParentCount

                    lstrNodeName = "  " + lchildCount.ToString.Trim

                    Dim newRow As DataRow = objtblLDCDSL.Rows.Add(iParentCount, lchildCount, LStrparenttable, lintMenuId, ldtCdslData.Rows(lpCounter)("HasChild"), lstrNodeName, ldtCdslData.Rows(lpCounter)("Table2").ToString.Trim)

                Else
                    iParentCount = iParentCount + 1

                    lstrNodeName = "  " + lchildCount.ToString.Trim + "  " + lintFormID.ToString.Trim

                    Dim newRow As DataRow = objtblLDCDSL.Rows.Add(iParentCount, lintFormID, ldtCdslData.Rows(lpCounter)("table2"), lintMenuId, ldtCdslData.Rows(lpCounter)("HasChild"), lstrNodeName, ldtCdslData.Rows(lpCounter)("Table2").ToString.Trim)
                End If

                LStrPrevTable = ldtCdslData.Rows(lpCounter)("menuComment").ToString
            Next

            intRowCount = objtblLDCDSL.Rows.Count - 1
            With tlLDCDSL
                .KeyFieldName = "chID"
                .DataSource = objtblLDCDSL.DefaultView
                .OptionsView.ShowCheckBoxes = True
                .Columns("menuName").Caption = "Menu Name"
                .Columns("menuName").OptionsColumn.ReadOnly = True
                .Columns("menuName").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                .Columns("menuID").Visible = False
                .Columns("HasChild").Visible = False
                .Columns("Table1").Visible = False
                .Columns("Table2").Visible = False
                .Columns("refcolumn").Visible = False
                .Columns("menuComment").Visible = False
                .Columns("OrderID").Visible = False
                .ExpandAll()
            End With

            For intNode As Integer = 0 To tlLDCDSL.Nodes.Count - 1
                If tlLDCDSL.Nodes(intNode).GetValue("menuID") = "1" Then
                    tlLDCDSL.Nodes(intNode).CheckState = CheckState.Checked
                Else
                    tlLDCDSL.Nodes(intNode).CheckState = CheckState.Unchecked
                End If
                checkChildNode(tlLDCDSL.Nodes(intNode))
            Next

            'nsdl
            ldtNsdlData = New DataTable
            ' The NSDL tree is built with the same steps as the back office one.
            strResult = objMasterOther.getDisplaySetting(intUcode, 3, leUserName.Text.ToString, arrDbInfo(16), GlobalNSDL, strSerURLCCM)
            ldtNsdlData = clsGenrateDataset.genrateDataTable(strResult, ClsUserId, Usrpwd, Returncon(0), strError, strSerURLCCM)
            If ldtNsdlData IsNot Nothing Then
                If ldtNsdlData.Rows.Count = 0 Then
                    ' As with the back office, an empty NSDL result is retried with the ADMIN
                    ' rows.
                    strResult = objMasterOther.getDisplaySetting(intUcode, 3, "ADMIN", arrDbInfo(16), GlobalNSDL, strSerURLCCM)
                    ldtNsdlData = clsGenrateDataset.genrateDataTable(strResult, ClsUserId, Usrpwd, Returncon(0), strError, strSerURLCCM)
                End If
            End If

            If ldtNsdlData Is Nothing Then ldtNsdlData = New DataTable
            objtblLdNsdl = New DataTable
            With objtblLdNsdl
                .Columns.Add("chID", GetType(Integer))
                .Columns.Add("OrderID", GetType(Integer))
                .Columns.Add("menuName", GetType(String))
                .Columns.Add("menuID", GetType(Integer))
                .Columns.Add("HasChild", GetType(Integer))
                .Columns.Add("Table1", GetType(String))
                .Columns.Add("Table2", GetType(String))
                .Columns.Add("refcolumn", GetType(String))
                .Columns.Add("menuComment", GetType(String))
            End With

            iParentCount = 0
            lchildCount = 0
            LStrchildTable = ""
            LStrparenttable = ""
            LStrPrevTable = ""
            lintFormID = 0

            For lpCounter As Integer = 0 To ldtNsdlData.Rows.Count - 1
                LStrchildTable = ldtNsdlData.Rows(lpCounter)("menuComment").ToString
                If ldtNsdlData.Rows(lpCounter)("refcolumn").ToString.Trim <> Nothing Then
                    LStrparenttable = ldtNsdlData.Rows(lpCounter)("refcolumn").ToString
                Else
                    LStrparenttable = ldtNsdlData.Rows(lpCounter)("table2").ToString
                End If

                lintMenuId = ldtNsdlData.Rows(lpCounter)("menuord")

                If LStrPrevTable <> LStrchildTable Then
                    lchildCount = 0
                    iParentCount = iParentCount + 1
                    lintFormID = iParentCount

                    lstrNodeName = "  " + lchildCount.ToString.Trim

                    Dim newRow As DataRow = objtblLdNsdl.Rows.Add(iParentCount, lchildCount, LStrparenttable, lintMenuId, ldtNsdlData.Rows(lpCounter)("HasChild"), lstrNodeName, ldtNsdlData.Rows(lpCounter)("Table2").ToString.Trim)

                Else
                    iParentCount = iParentCount + 1

                    lstrNodeName = "  " + lchildCount.ToString.Trim + "  " + lintFormID.ToString.Trim

                    Dim newRow As DataRow = objtblLdNsdl.Rows.Add(iParentCount, lintFormID, ldtNsdlData.Rows(lpCounter)("table2"), lintMenuId, ldtNsdlData.Rows(lpCounter)("HasChild"), lstrNodeName, ldtNsdlData.Rows(lpCounter)("Table2").ToString.Trim)
                End If

                LStrPrevTable = ldtNsdlData.Rows(lpCounter)("menuComment").ToString
            Next

            intRowCount = objtblLdNsdl.Rows.Count - 1
            With tlLdNSDL
                .KeyFieldName = "chID"
                .DataSource = objtblLdNsdl.DefaultView
                .OptionsView.ShowCheckBoxes = True
                .Columns("menuName").Caption = "Menu Name"
                .Columns("menuName").OptionsColumn.ReadOnly = True
                .Columns("menuName").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                .Columns("menuID").Visible = False
                .Columns("HasChild").Visible = False
                .Columns("Table1").Visible = False
                .Columns("Table2").Visible = False
                .Columns("refcolumn").Visible = False
                .Columns("menuComment").Visible = False
                .Columns("OrderID").Visible = False
                .ExpandAll()
            End With

            For intNode As Integer = 0 To tlLdNSDL.Nodes.Count - 1
                If tlLdNSDL.Nodes(intNode).GetValue("menuID") = "1" Then
                    tlLdNSDL.Nodes(intNode).CheckState = CheckState.Checked
                Else
                    tlLdNSDL.Nodes(intNode).CheckState = CheckState.Unchecked
                End If
                checkChildNode(tlLdNSDL.Nodes(intNode))
            Next

            ' Refresh stays off after a load until leUserName_Validating or Escape enables it
            ' again.
            For Each lbarbutton In brMainMenu.Items
                If lbarbutton.Name = "BtnRefresh" Then
                    lbarbutton.Enabled = False
                End If
            Next

        Catch exp As Exception
            ErrorMsg(exp, Me)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Gives the menu item on frmMenu that this form is tied to through IMenuDetails.
    ''' </summary>
    Public ReadOnly Property Menu As BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.DisplayInfo
        End Get
    End Property

End Class

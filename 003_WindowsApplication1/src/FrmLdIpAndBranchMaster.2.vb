' Maintains the list of IP address and branch code pairs per firm. The list is read over the
' cmldlink database link into modatatable and shown in grvwipbranch. DisplayDetails expands the
' focused or chosen row into the two text boxes and a tick list of every firm.
' brMainMenu_ItemClick_1 turns toolbar clicks into private events, and each event has one handler
' for add, edit, save, delete, find, browse, Excel export or exit. Add, edit and delete store the
' action code I, U or D in mucat. Save and delete send that code with each ticked firm, the IP and
' the branch code to ZENSATRO.sp_CtclgrpServer, one call per firm, then reload the list and
' redisplay its first row on success.
Option Compare Text

Imports DevExpress.XtraEditors

''' <summary>
''' Maintenance screen for the trading-terminal IP and branch list. Grid rows come from
''' tblctclgrpserver; all writes go through ZENSATRO.sp_CtclgrpServer.
''' </summary>
Public Class FrmLdIpAndBranchMaster
    ''' <summary>
    ''' Together with moLdCommFunc below, these hold the toolbar, connection and shared form
    ''' helpers; the exit handler sets all three to Nothing just before closing the form.
    ''' </summary>
    Dim moLDToolbar As New LDToolBar
    Dim moLDConn As New LDconnection
    ''' <summary>
    ''' Holds the IP list in query column order: Item(0) is the firm number, Item(1) the IP address
    ''' and Item(2) the branch code. Callers pass Item(2), Item(0), Item(1) so the values line up
    ''' with DisplayDetails' branch, firm, IP parameter order. FillAndDisplay replaces the whole
    ''' table on each reload.
    ''' </summary>
    Dim modatatable As New DataTable
    Dim moLdCommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Set only when the user confirms exit.
    ''' </summary>
    Dim IsExiting As Boolean
    Dim mucat As String
    ''' <summary>
    ''' These events are raised only by brMainMenu_ItemClick_1, and each has one handler below, so
    ''' every toolbar click reaches its handler through them.
    ''' </summary>
    Private Event frmadd() '-- Event Declaration 
    Private Event frmedit() '-- Event Declaration 
    Private Event frmexit()
    Private Event frmsave()
    Private Event frmdelete()
    Private Event frmBrowse()
    Private Event frmExcel()
    Private Event frmSearch()

    Public Sub New()
        ' Shows the wait form before the controls are built; the Load handler turns it off as its
        ' last step.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()


    End Sub


    ''' <summary>
    ''' Opens the shared browse dialog over the IP list and shows the picked row. The query selects
    ''' IP, firm and branch in that order, and the comma-split return is read in the same order.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_frmBrowse() Handles Me.frmBrowse

        Dim lcfrmBrowse As New FrmCommonBrowse
        Dim lcquery As String = ""

        lcquery += "select cctclipaddress as ""CTCL IP Address"",cfirmnumber as ""Firm Number"",cctclbranchcode as ""CTCL Branch Code"" from tblctclgrpserver@cmldlink where trim(cctclipaddress) is not null"
        lcfrmBrowse.pcBrowseInputString = "cctclipaddress,cfirmnumber"
        With lcfrmBrowse
            .pcBrowFormCap = Me.Text
            .Width = 400
            .grvwBrowse.OptionsView.ColumnAutoWidth = False
            .pcBrowQuery = lcquery
            .grvwBrowse.OptionsView.ShowAutoFilterRow = True
            .StartPosition = FormStartPosition.Manual
            .Location = New Point(200, 200)
            .mbmultivalue = True
            .ShowDialog(Me)
            ' An empty return means nothing was picked, so the form is left as it was.
            If .pcBrowRetString = String.Empty Then

            Else
                Dim lcarr() As String
                ' For a return of ip,firm,branch, lcarr holds (ip, firm, branch) and
                ' DisplayDetails receives (branch, firm, ip). Index 2 is read, so the return must
                ' have three parts.
                lcarr = Split(lcfrmBrowse.pcBrowRetString, ",")
                If lcarr.Count > 0 Then
                    DisplayDetails(lcarr(2), lcarr(1), lcarr(0))
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Loads the list, shows its first row, then builds the toolbar and sets the read-only starting
    ''' state. FillAndDisplay must run before DisplayDetails and FillGrid, because both read
    ''' modatatable.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Top = 0 : Me.Left = 0

        moLdCommFunc.LD_DisableCloseButton(Handle)
        Dim loArr As New ArrayList
        Dim lcSqlstr As String
        lcSqlstr = ""
        loArr.Add("&Add$0") '0
        loArr.Add("&Delete$2") '2
        loArr.Add("&Save$3") '3
        loArr.Add("&Find$4") '4
        loArr.Add("&Browse$5") '5
        loArr.Add("Ex&cel$8") '8
        loArr.Add("E&xit$6") '6

        FillAndDisplay()
        ' Row 0 holds the lowest firm number because the query orders by cfirmnumber. With an
        ' empty list, the detail boxes and both grids are left unfilled.
        If modatatable.Rows.Count > 0 Then
            DisplayDetails(modatatable.Rows(0).Item(2).ToString(), modatatable.Rows(0).Item(0).ToString(), modatatable.Rows(0).Item(1).ToString())
            FillGrid()
        End If
        moLDToolbar.LD_ToolBar(Me, brMainMenu, Bar1, loArr)
        moLdCommFunc.LD_EnableChange(Me, False)
        ' Every toolbar item except Save is enabled, so nothing can be saved until add or edit
        ' changes the toolbar state. Each hint is set to the item's name.
        For Each lcObj In brMainMenu.Items
            If lcObj.name = "Save" Then
                lcObj.enabled = False
            Else
                lcObj.enabled = True
            End If
            lcObj.hint = lcObj.name
        Next
        ' The firm grid's check editor stores decimal 1 when ticked and 0 otherwise. This matches
        ' the 0 in DisplayDetails' SEL column and the = 1 tests in save and delete.
        With RepositoryItemCheckEdit1
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = 0
            .NullText = 0D
            .CheckStyle = -1
        End With
        ' Hides the wait form opened in the constructor.
        WaitForm.Instance("Loading...", Nothing) = False
    End Sub
    ''' <summary>
    ''' Starts a new entry. After the role check it clears the controls, opens them and the firm
    ''' grid for editing, unticks every firm and sets mucat to I.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_frmadd() Handles Me.frmadd

        Dim lcCode, lcCaption As String
        Try
            lcCode = "LdIpAndBranchMasterAdd"
            lcCaption = "LD Ip And Branch Master Add"
            ' When Checkrole returns False, the handler stops here with nothing changed.
            If Checkrole(lcCode, lcCaption) = False Then Exit Sub

            moLdCommFunc.LD_ClearControls(Me)
            Dim liNo As Integer
            moLdCommFunc.LD_EnableChange(Me, True)
            moLDToolbar.LD_EnableDisableToolBar(brMainMenu, "New")
            grvwFirmDetails.OptionsBehavior.Editable = True
            ' Clears any tick left by DisplayDetails, so only firms the user ticks are saved.
            For liNo = 0 To grvwFirmDetails.RowCount - 1
                grvwFirmDetails.SetRowCellValue(liNo, "SEL", 0)
            Next
            ' Exit stays disabled while the entry is open. Clearform, reached by Escape, enables
            ' it again along with every item except Save.
            For Each lcmenuitem In brMainMenu.Items
                If lcmenuitem.name = "Exit" Then lcmenuitem.enabled = False
            Next
            mucat = "I"
            CtxtBranchCode.Focus()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Switches the shown record to update mode with mucat U, but only when the list has rows. The
    ''' branch code is made read-only, so the IP address and the firm ticks are what can change.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_frmedit() Handles Me.frmedit

        Dim lcCode, lcCaption As String
        Try
            lcCode = "LdIpAndBranchMasterEdit"
            lcCaption = "LD Ip And Branch Master Edit"
            If Checkrole(lcCode, lcCaption) = False Then Exit Sub
            If modatatable.Rows.Count > 0 Then
                mucat = "U"
                moLdCommFunc.LD_EnableChange(Me, True)
                ctxtipAddress.Enabled = True
                ctxtipAddress.Select()
                ctxtipAddress.Focus()
                CtxtBranchCode.Properties.ReadOnly = True
                moLDToolbar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                grvwFirmDetails.OptionsBehavior.Editable = True
                For Each lcmenuitem In brMainMenu.Items
                    If lcmenuitem.name = "Exit" Then lcmenuitem.enabled = False
                Next
                CtxtBranchCode.Focus()
            Else
                XtraMessageBox.Show("Data does not exist for edit", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Sub

    ''' <summary>
    ''' Reloads modatatable with every row that has an IP address, ordered by firm number.
    ''' </summary>
    Private Sub FillAndDisplay()
        Try


            Dim lcSqlStr, errstr As String
            Dim stropCode As String = ""

            lcSqlStr = ""

            errstr = ""

            lcSqlStr = ""
            lcSqlStr += "select cfirmnumber,cctclipaddress,cctclbranchcode from tblctclgrpserver@cmldlink where trim(cctclipaddress) is not null order by cfirmnumber"
            modatatable = moLDConn.LD_DataTable(lcSqlStr, gcUserId, gcUserPass, gcDataString(0), errstr, Nothing)
            ' LD_DataTable reports its status through errstr. A leading 99 means success; anything
            ' else is shown without its two-character code, so a status of XXno access shows "no
            ' access". A status shorter than two characters after trimming makes Substring throw,
            ' which the Catch below handles.
            If errstr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(errstr.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
        Catch ex As Exception
            Dim ex1 As Exception = ex
            CatchOperations(ex1, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Binds the list grid to modatatable's default view and labels columns 0 to 2 as firm, IP and
    ''' branch, matching FillAndDisplay's column order.
    ''' </summary>
    Private Sub FillGrid()
        Try
            grconipbranch.DataSource = modatatable.DefaultView
            With grvwipbranch
                .ColumnPanelRowHeight = 30
                .Columns(0).Caption = "Firm Number"
                .Columns(0).Width = 100
                .Columns(1).Caption = "IP Address"
                .Columns(1).Width = 130
                .Columns(2).Caption = "Branch Code"
                .Columns(2).Width = 100
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the two text boxes from the record that matches all three keys, then rebuilds the firm
    ''' tick list with that record's firm ticked. Parameter order is branch, firm, IP.
    ''' </summary>
    Private Sub DisplayDetails(ctclbranch As String, firmnumber As String, IpAddress As String)
        Try
            Dim lcSelDt As New DataTable
            Dim Sqlstr As String = ""
            Dim i, Index As Integer
            Dim da As String = ""
            Sqlstr = ""
            ' The boxes are cleared first, so when no record matches they stay blank.
            ctxtipAddress.Text = ""
            CtxtBranchCode.Text = ""
            ' Single quotes are doubled so each value stays inside its SQL literal; for example,
            ' O'K becomes O''K.
            Sqlstr += "select cfirmnumber,cctclipaddress,cctclbranchcode from tblctclgrpserver@cmldlink where tblctclgrpserver.cctclipaddress='" & Replace(IpAddress, "'", "''") & "' and cctclbranchcode='" & Replace(ctclbranch, "'", "''") & "' and tblctclgrpserver.cfirmnumber='" & Replace(firmnumber, "'", "''") & "'"

            lcSelDt = GetDataTable(Sqlstr)
            If Not lcSelDt Is Nothing Then
                If lcSelDt.Rows.Count > 0 Then
                    ctxtipAddress.Text = lcSelDt.Rows(0)("cctclipaddress").ToString.Trim
                    CtxtBranchCode.Text = lcSelDt.Rows(0)("cctclbranchcode").ToString.Trim
                End If

            End If
            Dim Dt As New DataTable
            Sqlstr = ""
            ' Every firm code from tblfirmcreation appears once, with SEL 0 and CSEL N as the
            ' starting values for the tick and its Y/N copy.
            Sqlstr += "select distinct tblfirmcreation.cuserfirmcode as ""CFIRMNUMBER"",0 AS ""SEL"",'N' AS ""CSEL""  from tblfirmcreation@cmldlink"
            Dt = GetDataTable(Sqlstr)
            If Not Dt Is Nothing Then
                If Dt.Rows.Count > 0 Then
                    grConFirm.DataSource = Dt.DefaultView
                    ' Column 0 gets the check editor and column 1 is searched for firm codes
                    ' below, so the view must keep the tick and the firm code at those positions.
                    grvwFirmDetails.Columns(0).ColumnEdit = RepositoryItemCheckEdit1
                    ' Both branches do the same work: for each row of lcSelDt, they find the
                    ' matching firm's row and tick it. Because lcSelDt is filtered on firmnumber,
                    ' only that firm can be ticked; a record for firm F1 ticks just the F1 row.
                    If Not firmnumber Is Nothing And CtxtBranchCode.Text = "" And ctxtipAddress.Text = "" Then
                        For i = 0 To lcSelDt.Rows.Count - 1
                            Index = grvwFirmDetails.LocateByValue(0, grvwFirmDetails.Columns(1), lcSelDt.Rows(i)("CFIRMNUMBER").ToString)
                            If Index >= 0 Then
                                With grvwFirmDetails
                                    ' Editing is switched on only around the two writes and off
                                    ' after them, so the tick list stays read-only until add or
                                    ' edit reopens it.
                                    .OptionsBehavior.Editable = True
                                    .SetRowCellValue(Index, grvwFirmDetails.Columns("SEL"), 1)
                                    .SetRowCellValue(Index, grvwFirmDetails.Columns("CSEL"), "Y")
                                    .OptionsBehavior.Editable = False
                                End With
                            End If
                        Next
                    Else
                        For Index = 0 To lcSelDt.Rows.Count - 1
                            i = grvwFirmDetails.LocateByValue(0, grvwFirmDetails.Columns(1), lcSelDt.Rows(Index)("CFIRMNUMBER").ToString)
                            If i >= 0 Then
                                With grvwFirmDetails
                                    .OptionsBehavior.Editable = True
                                    .SetRowCellValue(i, grvwFirmDetails.Columns("SEL"), 1)
                                    .SetRowCellValue(i, grvwFirmDetails.Columns("CSEL"), "Y")
                                    .OptionsBehavior.Editable = False
                                End With
                            End If
                        Next

                    End If

                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the newly focused record. The data-source index maps directly onto modatatable rows
    ''' because the grid is bound to the table's default view, which has no sort set. Sorting inside
    ''' the grid therefore does not change the mapping.
    ''' </summary>
    Private Sub grvwipbranch_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvwipbranch.FocusedRowChanged
        Try
            Dim lnFocused As Integer
            lnFocused = grvwipbranch.GetFocusedDataSourceRowIndex()
            ' A negative index means no data row is focused.
            If lnFocused < 0 Then Exit Sub
            DisplayDetails(modatatable.Rows(lnFocused).Item(2).ToString, modatatable.Rows(lnFocused).Item(0).ToString, modatatable.Rows(lnFocused).Item(1).ToString)
        Catch ex As Exception
            Dim ex1 As Exception = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Filters keystrokes for both text boxes through the shared validation rule. Each box passes
    ''' its own Properties.Tag, so what a box accepts is driven by its Tag. A rejected key has its
    ''' character overwritten before the box receives it.
    ''' </summary>
    Private Sub CtxtBranchCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtipAddress.KeyPress, CtxtBranchCode.KeyPress
        Try

            Dim mlValidate As Boolean
            Dim loValidate As New clsValidate.CustomValidationRule
            mlValidate = loValidate.Validate(sender, e.KeyChar, sender.Properties.Tag, " Validation", False)
            If mlValidate = False Then e.KeyChar = ""
        Catch ex As Exception
            Dim ex1 As Exception = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub
    ''' <summary>
    ''' After a Yes, re-enables main-menu entries, including the one for this screen, drops the
    ''' helper objects, closes the form and then calls SetWorkingSet.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_frmexit() Handles Me.frmexit
        Try

            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuIpandBranchMaster.Enabled = True
                End With

                moLdCommFunc = Nothing
                moLDConn = Nothing
                moLDToolbar = Nothing

                Me.Close()
                SetWorkingSet()
            End If
        Catch ex As Exception
            Dim ex1 As Exception = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Routes toolbar clicks by item name to the private events. Option Compare Text makes the
    ''' names match regardless of case, and names not listed here do nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmadd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmedit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmsave()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmdelete()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmexit()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmSearch()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            Dim ex1 As Exception = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the form and asks for confirmation. It then writes the IP and branch code once per
    ''' ticked firm with the action held in mucat. On success it reloads the list and returns to the
    ''' read-only state.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_frmsave() Handles Me.frmsave
        '--- Procedure For Save Operation
        Try
            Dim lcSave_Str As String
            Dim lcConf As String
            Dim lcSqlstr As String = ""
            Dim p As Integer
            Dim Firmnumber As String
            If CtxtBranchCode.Text = "" Then
                XtraMessageBox.Show("Branch code can not be left blank", "ZENSATRO - " + Me.Text)
                CtxtBranchCode.Focus()
                Exit Sub
            End If
            If ctxtipAddress.Text = "" Then
                XtraMessageBox.Show("IP address can not be left blank", "ZENSATRO - " + Me.Text)
                ctxtipAddress.Focus()
                Exit Sub
            End If

            Dim i As Integer = 0
            ' Commits a tick that is still being edited, so the SEL values read below include it.
            grvwFirmDetails.CloseEditor()
            If grvwFirmDetails.RowCount = 0 Then
                XtraMessageBox.Show("No Details Found", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' p starts at 0 and becomes 1 at the first ticked firm; with no tick, the save stops.
            For i = 0 To grvwFirmDetails.RowCount - 1
                If grvwFirmDetails.GetRowCellValue(i, "SEL") = 1 Then
                    p = 1
                    Exit For
                End If
            Next
            If p = 0 Then
                XtraMessageBox.Show("Please select the firm", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            lcConf = XtraMessageBox.Show("Do you want to save", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo)
            If lcConf <> vbYes Then Exit Sub


            WaitForm.Instance("Saving...", Me) = True


            lcSave_Str = ""
            Firmnumber = ""
            If grvwFirmDetails.RowCount > 0 Then
                ' The procedure is called once for each ticked firm, with the same IP and branch
                ' code. The first failed result, or the last result if every call succeeds, is
                ' checked below.
                For i = 0 To grvwFirmDetails.RowCount - 1
                    If grvwFirmDetails.GetRowCellValue(i, "SEL") = 1 Then
                        Firmnumber = CType(grvwFirmDetails.GetRowCellValue(i, "CFIRMNUMBER"), String)
                        Dim lcInputArray As New ArrayList
                        With lcInputArray
                            .Add("oresult¥O¥C¥")
                            .Add("icuact¥I¥C¥" & mucat)
                            .Add("icfirmnumber¥I¥C¥" & Firmnumber)
                            .Add("icipaddress¥I¥C¥" & ctxtipAddress.Text)
                            .Add("icbranchcode¥I¥C¥" & CtxtBranchCode.Text)
                        End With
                        ' The wait form shown above is hidden before the first call, so it is not
                        ' visible while the procedure runs.
                        WaitForm.Instance("Loading...", Nothing) = False
                        Dim lcResult As String = LD_ExecProcedure("ZENSATRO.sp_CtclgrpServer", lcInputArray, gcUserId, gcUserPass, gcDataString(0), 1)
                        If lcSave_Str = "" OrElse lcSave_Str.StartsWith("99") Then lcSave_Str = lcResult
                    End If

                Next
                Dim lcSplit As String()
                ' A status is a two-character code followed by text, with parts separated by ~; 99
                ' marks success. On failure the text of the first part is shown, so XXbad~more
                ' shows "bad". On success the whole text after 99 is shown.
                lcSplit = Split(lcSave_Str, "~")
                If lcSave_Str.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcSplit(0).Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    Cursor = Cursors.Arrow
                    Exit Sub
                Else
                    XtraMessageBox.Show(lcSave_Str.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    FillAndDisplay()
                    ' Row 0 is read directly, so this relies on the reloaded list holding at least
                    ' one row.
                    DisplayDetails(modatatable.Rows(0).Item(2).ToString(), modatatable.Rows(0).Item(0).ToString(), modatatable.Rows(0).Item(1).ToString())
                    FillGrid()
                    Cursor = Cursors.Arrow
                    ' Returns the toolbar, the text boxes and both grids to their non-editing
                    ' state.
                    moLDToolbar.LD_EnableDisableToolBar(brMainMenu, "Save")
                    moLdCommFunc.LD_EnableChange(Me, False)
                    grvwFirmDetails.OptionsBehavior.Editable = False
                    grvwipbranch.OptionsBehavior.Editable = False
                End If

            End If
        Catch ex As Exception
            Dim ex1 As Exception = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the IP and branch code shown in the boxes for every ticked firm, with one procedure
    ''' call per firm and action D. DisplayDetails ticks the shown record's firm, so unless the
    ''' ticks were changed in add or edit, that one firm's record is the one sent.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_FrmDelete() Handles Me.frmdelete
        Try
            Dim lcCode, lcCaption As String, lcDeletestr As String, lcSqlstr As String, lcConf As String
            lcCode = "LdIpAndBranchMasterDelete"
            lcCaption = "LD Ip And Branch Master Delete"
            If Checkrole(lcCode, lcCaption) = False Then Exit Sub
            lcDeletestr = ""
            lcSqlstr = ""
            Dim Firmnumber As String
            lcConf = XtraMessageBox.Show("Do you want  to save", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo)
            If lcConf <> vbYes Then Exit Sub
            Cursor = Cursors.WaitCursor
            ' mucat stays D after this until add or edit sets it again.
            mucat = "D"
            Firmnumber = ""
            WaitForm.Instance("Deleting...", Me) = True
            If grvwFirmDetails.RowCount > 0 Then
                For i As Integer = 0 To grvwFirmDetails.RowCount - 1
                    If grvwFirmDetails.GetRowCellValue(i, "SEL") = 1 Then
                        Firmnumber = CType(grvwFirmDetails.GetRowCellValue(i, "CFIRMNUMBER"), String)
                        Dim lcInputArray As New ArrayList
                        With lcInputArray
                            .Add("oresult¥O¥C¥")
                            .Add("icuact¥I¥C¥" & mucat)
                            .Add("icfirmnumber¥I¥C¥" & Firmnumber)
                            .Add("icipaddress¥I¥C¥" & ctxtipAddress.Text)
                            .Add("icbranchcode¥I¥C¥" & CtxtBranchCode.Text)
                        End With
                        WaitForm.Instance("Loading...", Nothing) = False
                        Dim lcResult As String = LD_ExecProcedure("ZENSATRO.sp_CtclgrpServer", lcInputArray, gcUserId, gcUserPass, gcDataString(0), 1)
                        If lcDeletestr = "" OrElse lcDeletestr.StartsWith("99") Then lcDeletestr = lcResult
                    End If
                Next
                ' An empty status means no firm was ticked, so no call was made.
                If lcDeletestr = "" Then
                    WaitForm.Instance("Loading...", Nothing) = False
                    Cursor = Cursors.Arrow
                    XtraMessageBox.Show("Please select the firm", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                Dim lcSplit As String()
                lcSplit = Split(lcDeletestr, "~")

                ' As with save, the first failed result, or the last one if all succeed, decides
                ' the message shown.
                If lcDeletestr.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcSplit(0).Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    Cursor = Cursors.Arrow
                    Exit Sub
                Else
                    XtraMessageBox.Show(lcDeletestr.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    FillAndDisplay()
                    ' Unlike save, the first row is redisplayed only if any rows remain, since the
                    ' deleted record may have been the last one.
                    If modatatable.Rows.Count > 0 Then
                        DisplayDetails(modatatable.Rows(0).Item(2).ToString(), modatatable.Rows(0).Item(0).ToString(), modatatable.Rows(0).Item(1).ToString())
                    End If
                    FillGrid()
                    Cursor = Cursors.Arrow
                    moLDToolbar.LD_EnableDisableToolBar(brMainMenu, "Save")
                    moLdCommFunc.LD_EnableChange(Me, False)
                    grvwFirmDetails.OptionsBehavior.Editable = False
                End If
            Else
                ' With an empty firm grid nothing is sent, and the wait form and cursor are reset
                ' without a message.
                WaitForm.Instance("Loading...", Nothing) = False
                Cursor = Cursors.Arrow
            End If
        Catch ex As Exception
            Dim ex1 As Exception = ex
            CatchOperations(ex1, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Clears and locks the controls and enables every toolbar item except Save, which brings back
    ''' Exit after add or edit. It then reloads the list and shows its first row.
    ''' </summary>
    Private Sub Clearform()
        '-- Common Procedure for Clear and Escape
        Try
            moLdCommFunc.LD_ClearControls(Me)
            moLdCommFunc.LD_EnableChange(Me, False)
            'Enabling ToolBar
            For Each lcmenuobj In brMainMenu.Items
                If lcmenuobj.name = "Save" Then
                    lcmenuobj.enabled = False
                Else
                    lcmenuobj.enabled = True
                End If
            Next
            FillAndDisplay()
            If (modatatable.Rows.Count > 0) Then
                DisplayDetails(modatatable.Rows(0).Item(2).ToString(), modatatable.Rows(0).Item(0).ToString(), modatatable.Rows(0).Item(1).ToString())
                FillGrid()
            End If
            grvwipbranch.OptionsBehavior.Editable = False
            Cursor = Cursors.Arrow
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FrmLdIpAndBranchMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Try
            ' After a Yes, Escape discards any open add or edit through Clearform.
            If e.KeyCode = Windows.Forms.Keys.Escape Then
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Call Clearform()

                End If
            End If
            ' F1 opens ZENSATRO.chm from the application folder at a fixed topic id.
            If e.KeyCode = Windows.Forms.Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "3041")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub CtxtBranchCode_KeyDown(sender As Object, e As KeyEventArgs) Handles CtxtBranchCode.KeyDown, ctxtipAddress.KeyDown

        If e.KeyCode = Keys.F1 Then
            ' Each box opens its own help topic. sender.name is resolved at run time and matched
            ' ignoring case under Option Compare Text.
            Select Case (sender.name)
                Case "CtxtBranchCode"
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2793")
                Case ("ctxtipAddress")
                    Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2794")
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Opens the shared search dialog over the same IP list that browse uses, then shows the chosen
    ''' record.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_frmSearch() Handles Me.frmSearch
        Dim lcfrmsearch As New frmCommonSearch
        Dim lcSQuery As String = ""


        lcSQuery = ""

        lcSQuery += "select cctclipaddress as ""CTCL IP Address"",cfirmnumber as ""Firm Number"",cctclbranchcode as ""CTCL Branch Code"" from tblctclgrpserver@cmldlink where trim(cctclipaddress) is not null"
        pHelpon = ""

        With lcfrmsearch
            .pcSearchFormCap = "Find : " + Me.Text
            .StartPosition = FormStartPosition.CenterParent
            .SearchSQL = lcSQuery
            .OrderBy = " order by cctclipaddress,cfirmnumber"
            ' Fields are separated by ¥, and each field pairs a caption with its column using §.
            .SearchFiledsList = "CTCL IP Address§cctclipaddress¥Firm Number§cfirmnumber¥CTCL Branch Code§cctclbranchcode"
        End With
        lcfrmsearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
        lcfrmsearch.ShowDialog(Me)

        If lcfrmsearch.pcSearchRetString = "" Then
            Exit Sub
        End If

        Dim lcarr() As String
        ' The return is split on ¥ and read as IP, firm and branch in select order, then passed in
        ' DisplayDetails' branch, firm, IP order.
        lcarr = Split(lcfrmsearch.pcSearchRetString, "¥")
        'Show search value to user 
        DisplayDetails(lcarr(2), lcarr(1), lcarr(0))

    End Sub

    ''' <summary>
    ''' Exports the IP list grid, not the firm tick list, to the local output folder and hands the
    ''' file to the shared formatter.
    ''' </summary>
    Private Sub FrmLdIpAndBranchMaster_frmExcel() Handles Me.frmExcel
        Try
            Dim lcFileName As String
            ' The stamp is day, month, two-digit year, hours, minutes and seconds, so two exports
            ' in the same second would share a name.
            lcFileName = "CtclIPBranchMast_" + Now.ToString("ddMMyyHHmmss") + ".xlsx"

            grvwipbranch.ExportToXlsx(gcLocalOutPutFolder + "\" + lcFileName)
            Format_GridExcelfile(gcLocalOutPutFolder + "\" + lcFileName, Me.Text, "A1:G8", grvwipbranch.Columns.Count, grvwipbranch.RowCount, "")

        Catch ex As Exception

            CatchOperations(ex, Me)
        End Try
    End Sub

End Class

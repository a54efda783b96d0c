' Maintains the branch client limit records of ldbo.tblbranchclientlimit: it lists every row in a
' grid, shows one branch/product/firm record in editors, and ticks that record's firms in a second
' grid. Toolbar clicks raise private events that this form handles itself, so add, edit, find,
' browse, save and exit all run through brMainMenu_ItemClick. moDatatable holds the full list; the
' navigator, the grid click and the save refresh all read rows from it by position. Add or Edit
' must run before Save, because they set mucat. Save sends one stored-procedure call per ticked
' firm. With Option Compare Text, the = comparisons on strings in this file ignore case.
Option Compare Text
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports System.Text.RegularExpressions
Imports WindowsApplication1.ModDataCall

Public Class FrmldBranchCtclLimit
    Implements IMenuDetails
    ''' <summary>
    ''' Form-level helpers for the toolbar, the connection and common form routines; exit sets all
    ''' three to Nothing before the form closes.
    ''' </summary>
    Dim moLDToolBar As New LDToolBar
    Dim moLDConn As New LDconnection
    ''' <summary>
    ''' Full list of limit rows, with columns 0, 1 and 2 as branch, product and firm.
    ''' FillAndDisplayBranchCtcl replaces it, and the navigator, grid click and save code index into
    ''' it by row position.
    ''' </summary>
    Dim moDatatable As DataTable = New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Set only when the user confirms exit.
    ''' </summary>
    Dim isexiting As Boolean
    ''' <summary>
    ''' Save mode: "I" after Add, "U" after Edit. Save turns any other value into "D" before it
    ''' calls the procedure.
    ''' </summary>
    Dim mucat As String
    Dim mcexgroupcode, mcexdowncode, mcexequider As String
    ''' <summary>
    ''' Raised only by brMainMenu_ItemClick and handled by this form's own methods, so each toolbar
    ''' action runs exactly one handler.
    ''' </summary>
    Private Event frmadd()
    Private Event frmedit()
    Private Event frmdelete()
    Private Event frmsave()
    Private Event frmfind()
    Private Event frmbrowse()
    Private Event FrmExit()
    Private Event frmExcel()

    Public Sub New()
        ' The wait form goes up before InitializeComponent and comes down at the end of the Load
        ' handler, so it covers designer setup and the first data load.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub FrmldBranchCtclLimit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' The close box is disabled, so the toolbar Exit handler is the way out, and that handler
        ' re-enables the menu entries.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Try
            Dim lcntstatusbar As String
            Dim lctoolstritem As Object
            Dim loItem As ArrayList = New ArrayList()
            lcntstatusbar = ""
            ' Each entry is a caption with an & accelerator, then "$" and a number. LD_ToolBar
            ' turns these into the toolbar items whose Name values the click handler compares.
            With loItem
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("&Find$4")
                .Add("&Browse$5")
                .Add("Ex&cel$8")
                .Add("E&xit$6")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, loItem)
            ' The list has to be loaded before the first row can be shown. When the table is
            ' empty, the editors and grid are not bound.
            FillAndDisplayBranchCtcl()
            If moDatatable.Rows.Count > 0 Then
                DisplayRecords(moDatatable.Rows(0).Item(0).ToString, moDatatable.Rows(0).Item(1).ToString, moDatatable.Rows(0).Item(2).ToString)
                fillgrid()
            End If
            ' The form starts read-only. The loop below leaves only Save disabled until Add or
            ' Edit is chosen, and it gives each item its own name as a tooltip.
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each lctoolstritem In brMainMenu.Items
                If lctoolstritem.name = "Save" Then
                    lctoolstritem.enabled = False
                Else
                    lctoolstritem.enabled = True
                End If
                lctoolstritem.hint = lctoolstritem.name
            Next
            ' The tick editor stores decimal 1 for checked and decimal 0 for unchecked or null.
            ' The save code tests SEL for 1, and DisplayRecords writes 1 into SEL.
            With RepositoryItemCheckEdit1
                .ValueChecked = CDec(1)
                .ValueUnchecked = CDec(0)
                .ValueGrayed = CDec(0)
                .NullStyle = 0
                .NullText = CDec(0)
                .CheckStyle = -1
            End With
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        ' The clicked item's Name is matched against fixed names. Case does not matter here, and a
        ' name that matches none of them raises nothing.
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmadd()
            Else
                If e.Item.Name = "Edit" Then
                    RaiseEvent frmedit()
                Else
                    If e.Item.Name = "Save" Then
                        RaiseEvent frmsave()
                    Else
                        If e.Item.Name = "Delete" Then
                            RaiseEvent frmdelete()
                        Else
                            If e.Item.Name = "Find" Then
                                RaiseEvent frmfind()
                            Else
                                If e.Item.Name = "Browse" Then
                                    RaiseEvent frmbrowse()
                                Else
                                    If e.Item.Name = "Excel" Then
                                        RaiseEvent frmExcel()
                                    Else
                                        If e.Item.Name = "Exit" Then
                                            RaiseEvent FrmExit()
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads every limit row ordered by firm number into moDatatable. The navigator is rebound
    ''' only when rows come back, so on an empty result it keeps its old source.
    ''' </summary>
    Private Sub FillAndDisplayBranchCtcl()
        Try
            Dim lcQuery As String = ""
            Dim lcWherestring As String
            Dim lstproductcode As String = ""
            lcWherestring = ""
            ' The column order here fixes the meaning of the indexes used elsewhere: 0 is branch,
            ' 1 is product, 2 is firm. fillgrid captions and DisplayRecords arguments rely on it.
            lcQuery = lcQuery + "Select cbranchcode,nproductcode,cfirmnumber,ndebitupto,ndrnetavailablemargin," & _
                    "        ncreditupto,ncrnetavailablemargin from ldbo.tblbranchclientlimit@cmldlink " & _
                    " order by CFIRMNUMBER"
            moDatatable = GetDataTable(lcQuery)
            If moDatatable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDatatable.DefaultView
                DNFillDisplay.Refresh()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the main grid to moDatatable and sets captions and widths by column index. The indexes
    ''' follow the SELECT order in FillAndDisplayBranchCtcl, and the branch column is hidden.
    ''' </summary>
    Private Sub fillgrid()
        Try
            grConbranchctcl.DataSource = moDatatable.DefaultView
            With grvwbranchctcllimit
                .ColumnPanelRowHeight = 30
                .Columns(0).Caption = "Branch Code"
                .Columns(0).Width = 95
                .Columns(0).Visible = False
                .Columns(1).Caption = "Product Code"
                .Columns(1).Width = 100
                .Columns(2).Caption = "Firm Number"
                .Columns(2).Width = 100
                .Columns(3).Caption = "Debit UpTo"
                .Columns(3).Width = 95
                .Columns(4).Caption = "DR Net Availaible Margin"
                .Columns(4).Width = 155
                .Columns(5).Caption = "Credit UpTo"
                .Columns(5).Width = 95
                .Columns(6).Caption = "CR Net Availaible Margin"
                .Columns(6).Width = 155
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Loads one branch/product record into the editors and rebuilds the firm tick list. When
    ''' pcFirmNo is given it narrows the match to that firm. Without it, every firm row for the
    ''' branch and product matches: the editors show the first row returned, and every matching firm
    ''' is ticked.
    ''' </summary>
    Private Sub DisplayRecords(ByVal branchcode As String, ByVal productcode As String, Optional ByVal pcFirmNo As String = Nothing)
        Try
            ' A blank branch code returns before any query, so the editors and the firm grid keep
            ' what they showed before.
            If branchcode.Trim() = "" Then
                Exit Sub
            End If
            Dim lcQuery As String = String.Empty
            Dim lcWherestring As String = String.Empty
            Dim ltblbranchctcl As DataTable
            Dim ltblfirm As DataTable
            ' Single quotes in the values are doubled before they go into the SQL text, so a code
            ' such as O'B becomes 'O''B' in the WHERE clause.
            lcQuery = " select cfirmnumber,cbranchcode," & _
                      "        nproductcode,ndebitupto,ndrnetavailablemargin," & _
                      "        ncreditupto,ncrnetavailablemargin  " & _
                      " from ldbo.tblbranchclientlimit@cmldlink where cbranchcode='" + branchcode.Trim().Replace("'", "''") & "' and  " & _
                      " nproductcode='" + productcode.Trim.Replace("'", "''") + "'"
            If pcFirmNo IsNot Nothing Then
                lcQuery = lcQuery + " and cfirmnumber = '" + pcFirmNo.Replace("'", "''") + "'"
            End If
            ltblbranchctcl = GetDataTable(lcQuery)
            If ltblbranchctcl IsNot Nothing Then
                If ltblbranchctcl.Rows.Count > 0 Then

                    lebranchcode.Text = ltblbranchctcl.Rows(0)("CBRANCHCODE").ToString()
                    leproductctode.Text = ltblbranchctcl.Rows(0)("NPRODUCTCODE").ToString()
                    ctxtdebitupto.Text = ltblbranchctcl.Rows(0)("NDEBITUPTO").ToString()
                    ctxtdebinetavailmargin.Text = ltblbranchctcl.Rows(0)("NDRNETAVAILABLEMARGIN").ToString()
                    ctxtcreditupto.Text = ltblbranchctcl.Rows(0)("NCREDITUPTO").ToString()
                    ctxtcreditnetavailmargin.Text = ltblbranchctcl.Rows(0)("NCRNETAVAILABLEMARGIN").ToString()
                End If
            End If
            ltblfirm = New DataTable
            ' Every distinct firm in the table is listed with SEL 0 and CSEL 'N'. The list is
            ' rebuilt on each call, so ticks from the previous record do not carry over.
            lcQuery = "select distinct CFIRMNUMBER,0 AS ""SEL"",'N' AS ""CSEL""  from ldbo.tblbranchclientlimit@cmldlink"

            ltblfirm = GetDataTable(lcQuery)
            If ltblfirm IsNot Nothing Then
                If ltblfirm.Rows.Count > 0 Then
                    grConFirm.DataSource = ltblfirm.DefaultView
                    grvwFirmDetails.Columns(0).ColumnEdit = RepositoryItemCheckEdit1
                    Dim lnfindrows As Integer
                    ' For each matching limit row, the firm's grid row is found by value and
                    ' marked SEL 1 and CSEL "Y". For example, branch B1 product 5 with rows for
                    ' firms F1 and F2 and no firm filter ticks both F1 and F2. Editing is switched
                    ' on around the writes and back off afterward.
                    For i = 0 To ltblbranchctcl.Rows.Count - 1
                        lnfindrows = grvwFirmDetails.LocateByValue(0, grvwFirmDetails.Columns(1), ltblbranchctcl.Rows(i)("CFIRMNUMBER").ToString())

                        If lnfindrows >= 0 Then
                            With grvwFirmDetails
                                .OptionsBehavior.Editable = True

                                .SetRowCellValue(lnfindrows, grvwFirmDetails.Columns("SEL"), 1)
                                .SetRowCellValue(lnfindrows, grvwFirmDetails.Columns("CSEL"), "Y")
                                .OptionsBehavior.Editable = False
                            End With

                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the product lookup from the distinct product codes in the table. The DataSource check
    ''' makes the setup run only once, even if the control's handle is created again.
    ''' </summary>
    Private Sub leproductctode_handlecreated(sender As Object, e As EventArgs) Handles leproductctode.HandleCreated
        Try
            Dim lcQuery As String = ""
            Dim errorMsg As String = ""
            With Me.leproductctode
                If .Properties.DataSource Is Nothing Then
                    lcQuery = lcQuery + "select DISTINCT NPRODUCTCODE from ldbo.tblbranchclientlimit@cmldlink"

                    ' This lookup uses LD_DataTable with the global user id, password and the
                    ' first connection string, not GetDataTable. Any error text lands in errorMsg
                    ' and is not shown.
                    .Properties.DataSource = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), errorMsg).DefaultView

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NPRODUCTCODE", 20, "NPRODUCTCODE"))

                    .Properties.DisplayMember = "NPRODUCTCODE"
                    .Properties.ValueMember = "NPRODUCTCODE"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same one-time lookup setup as for product, over the distinct branch codes. Display and value
    ''' are the same column, so lebranchcode.Text is the branch code itself.
    ''' </summary>
    Private Sub lebranchcode_handlecreated(sender As Object, e As EventArgs) Handles lebranchcode.HandleCreated
        Try
            Dim lcQuery As String = ""
            Dim errorMsg As String = ""
            With Me.lebranchcode
                If .Properties.DataSource Is Nothing Then
                    lcQuery = lcQuery + "select DISTINCT CBRANCHCODE from ldbo.tblbranchclientlimit@cmldlink"

                    .Properties.DataSource = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), errorMsg).DefaultView

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CBRANCHCODE", 20, "CBRANCHCODE"))

                    .Properties.DisplayMember = "CBRANCHCODE"
                    .Properties.ValueMember = "CBRANCHCODE"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .SelectedText = 0
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' GetFocusedDataSourceRowIndex gives the row's index in the bound DefaultView of moDatatable.
    ''' That index feeds DisplayRecords with branch, product and firm, and it syncs the navigator
    ''' position.
    ''' </summary>
    Private Sub grvwbooktypesetup_Click(sender As Object, e As EventArgs) Handles grvwbranchctcllimit.Click
        Try
            Dim lnindex As Integer = grvwbranchctcllimit.GetFocusedDataSourceRowIndex()
            If lnindex >= 0 Then
                DisplayRecords(moDatatable.Rows(lnindex).Item(0).ToString, moDatatable.Rows(lnindex).Item(1).ToString, moDatatable.Rows(lnindex).Item(2).ToString)
                DNFillDisplay.Position = lnindex
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the common browse dialog over all limit rows, but only when a branch code is already
    ''' showing. If the dialog returns nothing, the form is left as it was.
    ''' </summary>
    Private Sub FrmldBranchCtclLimit_FrmBrowse() Handles Me.frmbrowse
        Try
            Dim lcQuery As String
            Dim larrayretstring() As String
            Dim lnNetposition As Integer
            If lebranchcode.Text <> "" Then
                Dim Obj As FrmCommonBrowse = New FrmCommonBrowse
                lcQuery = String.Empty
                lcQuery = " select CBRANCHCODE as ""Branch Code"",CFIRMNUMBER as ""Firm Number"",NPRODUCTCODE as ""Product Code"", " + _
                          "NDEBITUPTO as ""Debit UpTo"",NDRNETAVAILABLEMARGIN as ""Debit Net Availaible Margin"", " + _
                          "NCREDITUPTO as ""Credit UpTo"", " + _
                          "NCRNETAVAILABLEMARGIN as ""Credit Net Availaible Margin"" from ldbo.tblbranchclientlimit@cmldlink ORDER BY CFIRMNUMBER"

                With Obj
                    .pcBrowFormCap = "Browse : LD Branch Ctcl Limit"
                    ' Seven widths, one for each aliased column in the query, in the same order.
                    .pcColWidth = "100,100,150,90,100,120,130"
                    .pcBrowQuery = lcQuery
                    .pcBrowseInputString = "CBRANCHCODE"
                    .mbmultivalue = True
                    .ShowDialog(Me)
                End With
                If Obj.pcBrowRetString Is Nothing Then
                    Exit Sub
                Else
                    ' The product code is read from the dialog's focused row display text, not
                    ' from the returned string. The returned string is split on commas, with
                    ' element 0 used as branch and element 1 used as firm.
                    Dim lcbrowdata = Obj.grvwBrowse.GetRowCellDisplayText(Obj.grvwBrowse.FocusedRowHandle, Obj.grvwBrowse.Columns("Product Code"))
                    lnNetposition = Obj.pnNetPosition
                    larrayretstring = Split(Obj.pcBrowRetString, ",")
                    DisplayRecords(larrayretstring(0), lcbrowdata, larrayretstring(1))
                    DNFillDisplay.Position = Obj.pnNetPosition
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Switches to update mode only when rows exist. Branch and product lookups are locked so an
    ''' update keeps the same key, the firm ticks become editable, and Exit is disabled until save
    ''' or clear resets the toolbar.
    ''' </summary>
    Private Sub FrmldBranchCtclLimit_FrmEdit() Handles Me.frmedit
        Try
            If moDatatable.Rows.Count > 0 Then
                mucat = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                lebranchcode.Enabled = False
                leproductctode.Enabled = False
                grvwFirmDetails.OptionsBehavior.Editable = True
                Dim lcicontroltoolstripitem
                For Each lcicontroltoolstripitem In brMainMenu.Items
                    If lcicontroltoolstripitem.name = "Exit" Then
                        lcicontroltoolstripitem.enabled = False
                    End If
                Next
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Data does not exist for edit", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the common search over all limit rows. There is no Try block here, so an exception
    ''' from the dialog or from DisplayRecords is not caught in this method.
    ''' </summary>
    Private Sub FrmldBranchCtclLimit_FrmFind() Handles Me.frmfind
        Dim obj As New frmCommonSearch
        Dim lcQryp As String = ""
        Dim larrayretstring() As String

        obj.pcSearchFormCap = "Find : LD-Branch Ctcl Limit Master"
        lcQryp = lcQryp + "select CFIRMNUMBER as ""Firm Number"",CBRANCHCODE as ""Branch Code"",NPRODUCTCODE as ""Product Code"","
        lcQryp = lcQryp + "NDEBITUPTO as ""Debit UpTo"",NDRNETAVAILABLEMARGIN as ""Debit Net Availaible Margin"", NCREDITUPTO as ""Credit UpTo"","
        lcQryp = lcQryp + "NCRNETAVAILABLEMARGIN as ""Credit Net Availaible Margin"" from ldbo.tblbranchclientlimit@cmldlink"
        pHelpon = ""
        With obj
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = lcQryp
            .OrderBy = "  ORDER BY CFIRMNUMBER"
            ' Each searchable field is given as a caption, "§", then a column reference, and
            ' entries are joined by "¥".
            obj.SearchFiledsList = "LD-BranchCode §tblbranchclientlimit.CBRANCHCODE¥Product Code§NPRODUCTCODE¥Firm Number§tblbranchclientlimit.CFIRMNUMBER"
            .ShowDialog(Me)
        End With
        ' The search returns fields joined by ¥ in the query's column order: firm, branch,
        ' product. Closing the window without a row gives nothing, and nothing is shown.
        If String.IsNullOrEmpty(obj.pcSearchRetString) Then Exit Sub
        larrayretstring = Split(obj.pcSearchRetString, "¥")
        DisplayRecords(larrayretstring(1), larrayretstring(2), larrayretstring(0))
        ' The dialog's position is applied to the main grid's focused row. The navigator position
        ' is not changed.
        grvwbranchctcllimit.FocusedRowHandle = obj.pnNetPosition
    End Sub
    ''' <summary>
    ''' Starts insert mode: controls are cleared and made editable, every firm is unticked so the
    ''' user picks them afresh, and Exit is disabled until the toolbar is reset.
    ''' </summary>
    Private Sub FrmldBranchCtclLimit_Frmadd() Handles Me.frmadd
        Try
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
            grvwFirmDetails.OptionsBehavior.Editable = True
            For i = 0 To grvwFirmDetails.RowCount - 1
                grvwFirmDetails.SetRowCellValue(i, "SEL", 0)
            Next
            Dim lcicontroltoolstripitem
            For Each lcicontroltoolstripitem In brMainMenu.Items
                If lcicontroltoolstripitem.name = "Exit" Then
                    lcicontroltoolstripitem.enabled = False
                End If
            Next
            mucat = "I"
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the shown limits once for each ticked firm through ZENSATRO.sp_ldBranchCtcl, after
    ''' checking that at least one firm is ticked and asking for confirmation.
    ''' </summary>
    Private Sub FrmldBranchCtclLimit_FrmSave() Handles Me.frmsave
        Try
            ' Leaves "I" and "U" as they are and turns any other value, including an empty mucat,
            ' into "D".
            If mucat = "I" Then
                mucat = "I"
            ElseIf mucat = "U" Then
                mucat = "U"
            Else
                mucat = "D"
            End If
            ' CloseEditor commits a tick that is still being edited, so GetRowCellValue below sees
            ' the user's latest choice.
            grvwbranchctcllimit.CloseEditor()
            grvwFirmDetails.CloseEditor()
            Dim lnRowFirmChk As Integer = 0
            If grvwFirmDetails.RowCount > 0 Then
                For i = 0 To grvwFirmDetails.RowCount - 1
                    If grvwFirmDetails.GetRowCellValue(i, "SEL") = 1 Then
                        lnRowFirmChk = 1
                        Exit For
                    End If
                Next
            End If
            If lnRowFirmChk = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select firm ", Me.Text)
                Exit Sub
            End If
            Dim strmsg As String
            Dim lcresult As String = ""
            Dim lcfirmnumber As String
            strmsg = XtraMessageBox.Show("Do you want to save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo)
            If strmsg = vbYes Then
                Me.Cursor = Cursors.WaitCursor
                WaitForm.Instance("Saving...", Me) = True
                Dim larritems As ArrayList
                Dim larrretstring(), larrretval() As String
                lcfirmnumber = ""
                ' Example: with firms F1 and F3 ticked, the procedure runs twice with the same
                ' branch, product and four amounts, and only the firm number differs.
                If grvwFirmDetails.RowCount > 0 Then
                    lcfirmnumber = ""
                    For i = 0 To grvwFirmDetails.RowCount - 1
                        If grvwFirmDetails.GetRowCellValue(i, "SEL") = 1 Then
                            lcfirmnumber = grvwFirmDetails.GetRowCellValue(i, "CFIRMNUMBER").ToString()
                            larritems = New ArrayList
                            ' Each entry is a parameter name followed by fixed fields joined by
                            ' "¥". The text after the last "¥" is the value: the mode, the firm,
                            ' and the form's current editor text.
                            With larritems
                                .Add("oresult¥O¥C¥")
                                .Add("icuact¥I¥C¥" + mucat)
                                .Add("icfirmnumber¥I¥C¥" + lcfirmnumber)
                                .Add("icbranchcode¥I¥C¥" + lebranchcode.Text)
                                .Add("inproductcode¥I¥N¥" + leproductctode.Text)
                                .Add("indebitupto¥I¥N¥" + ctxtdebitupto.Text)
                                .Add("indrnetavailmargin¥I¥N¥" + ctxtdebinetavailmargin.Text)
                                .Add("increditupto¥I¥N¥" + ctxtcreditupto.Text)
                                .Add("incrnetavailmargin¥I¥N¥" + ctxtcreditnetavailmargin.Text)

                            End With
                            ' lcresult keeps the first failing call's message; if every call
                            ' succeeds, it holds the last call's message.
                            Dim lcthisresult As String = LD_ExecProcedure("ZENSATRO.sp_ldBranchCtcl", larritems, gcUserId, gcUserPass, gcDataString(0), 1)
                            If lcresult = "" OrElse lcresult.StartsWith("99") Then lcresult = lcthisresult
                        End If
                    Next
                    WaitForm.Instance("Loading...", Nothing) = False
                    larrretstring = Split(lcresult, "~")
                    ' The first two characters are a status code. Anything other than "99" shows
                    ' the text before the first "~", minus those two characters, and leaves the
                    ' form in edit mode with Exit still disabled. "99" shows the rest of the
                    ' message and refreshes the form.
                    If lcresult.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(larrretstring(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    Else
                        XtraMessageBox.Show(lcresult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

                    End If
                    ' After a non-delete save, the list reloads and the first row is shown without
                    ' a firm filter, so every firm for that branch and product comes up ticked.
                    ' The toolbar and editors then go back to read-only.
                    If mucat <> "D" Then
                        FillAndDisplayBranchCtcl()
                        DisplayRecords(moDatatable.Rows(0).Item(0).ToString, moDatatable.Rows(0).Item(1).ToString)
                        fillgrid()
                        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                        moLdcommFunc.LD_EnableChange(Me, False)
                        grvwFirmDetails.OptionsBehavior.Editable = False
                        Me.Cursor = Cursors.Arrow
                    Else
                        Call clearform()
                    End If
                End If
            Else
                Exit Sub
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Puts the form back into its read-only state: controls cleared, every toolbar item but Save
    ''' enabled, list reloaded and first row shown when any exist.
    ''' </summary>
    Private Sub clearform()
        Try
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            Dim lcicontroltoolstripitem
            For Each lcicontroltoolstripitem In brMainMenu.Items
                If lcicontroltoolstripitem.name = "Save" Then
                    lcicontroltoolstripitem.enabled = False
                Else
                    lcicontroltoolstripitem.enabled = True
                End If
            Next
            FillAndDisplayBranchCtcl()
            If moDatatable.Rows.Count > 0 Then
                DisplayRecords(moDatatable.Rows(0).Item(0).ToString, moDatatable.Rows(0).Item(1).ToString)
                fillgrid()
            End If
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmldBranchCtclLimit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape asks before clearing. F1 opens the help file next to the executable at a
            ' fixed topic.
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    clearform()
                End If
            End If
            If e.KeyCode = Windows.Forms.Keys.F1 Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "3038")
            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' On confirmation, re-enables the main menu entries, including this form's own entry, releases
    ''' the helper objects, then closes the form and calls SetWorkingSet.
    ''' </summary>
    Private Sub FrmldBranchCtclLimit_FrmExit() Handles Me.FrmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                isexiting = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnubranchctclmaster.Enabled = True
                End With
                moLdcommFunc = Nothing
                moLDConn = Nothing
                moLDToolBar = Nothing
                Me.Close()
                SetWorkingSet()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Works out the target position from the navigator button type: First gives 0, Last gives the
    ''' row count minus 1, and Next or Prev moves one step from the current position. A target
    ''' outside 0 to count-1 does nothing.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick

        Dim _currentposition As Integer
        Dim lnlinenum As Integer
        Try
            grvwbranchctcllimit.OptionsSelection.MultiSelect = False
            _currentposition = DNFillDisplay.Position
            Dim lcstringaction As String = e.Button.ButtonType.ToString()
            If lcstringaction = "First" Then
                _currentposition = 0
            ElseIf lcstringaction = "Last" Then
                _currentposition = moDatatable.Rows.Count - 1
            ElseIf lcstringaction = "Next" Then
                _currentposition = _currentposition + 1
            ElseIf lcstringaction = "Prev" Then
                _currentposition = _currentposition - 1
            End If
            If _currentposition >= 0 And _currentposition <= moDatatable.Rows.Count - 1 Then
                ' The navigate action is logged against this form's menu entry before the record
                ' is shown. DisplayRecords gets no firm here, so all firms of that branch and
                ' product are ticked.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnubranchctclmaster)
                DisplayRecords(moDatatable.Rows(_currentposition).Item(0).ToString, moDatatable.Rows(_currentposition).Item(1).ToString)
            Else
                Exit Sub
            End If
        Catch ex As Exception
            ' Finds the first ":line" in the stack trace and takes the text 6 characters after it,
            ' past ":line" and the following space, as the line number in the error message.
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnlinenum = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, ":line").Index + 6)
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnlinenum, "LCCM Error")
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Each amount editor passes the key to the custom validator along with its Properties.Tag.
    ''' When the validator rejects the key, the keystroke is replaced so the character is not typed.
    ''' </summary>
    Private Sub ctxtdebitupto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtcreditnetavailmargin.KeyPress, ctxtdebinetavailmargin.KeyPress, ctxtdebitupto.KeyPress, ctxtcreditupto.KeyPress
        Try
            Dim llappend As Boolean
            Dim lvalidate As New clsValidate.CustomValidationRule
            llappend = lvalidate.Validate(sender, e.KeyChar, sender.Properties.Tag, "Validation", False)
            If Not llappend Then
                e.KeyChar = ""
                Return
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' F1 on one of these editors opens the help file at a topic chosen by the sender's control
    ''' name. Any other key is ignored.
    ''' </summary>
    Private Sub lebranchcode_KeyDown(sender As Object, e As KeyEventArgs) Handles leproductctode.KeyDown, lebranchcode.KeyDown, lebranchcode.KeyDown, ctxtcreditupto.KeyDown, ctxtdebitupto.KeyDown, ctxtdebinetavailmargin.KeyDown, ctxtcreditnetavailmargin.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            Dim lcselectedctrl = sender.name
            If lcselectedctrl = "ctxtcreditupto" Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2785")
            ElseIf lcselectedctrl = "ctxtcreditnetavailmargin" Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2786")
            ElseIf lcselectedctrl = "ctxtdebitupto" Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2787")
            ElseIf lcselectedctrl = "ctxtdebinetavailmargin" Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2788")
            ElseIf lcselectedctrl = "lebranchcode" Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2789")
            ElseIf lcselectedctrl = "leproductctode" Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2790")
            End If
        End If
    End Sub

    Private Sub FrmldBranchCtclLimit_frmExcel() Handles Me.frmExcel
        ' The file name carries a day-month-year-hour-minute-second stamp, so repeated exports
        ' write separate files in the local output folder.
        Dim lcfilen As String = "Branch_ctcl_limit" & "_" & Now.ToString("ddMMyyHHmmss") & ".xlsx"
        grvwbranchctcllimit.ExportToXlsx(gcLocalOutPutFolder & "\" & lcfilen)
        ' The exported file is then reformatted by Format_GridExcelfile, using the grid's column
        ' and row counts.
        Call Format_GridExcelfile(gcLocalOutPutFolder & "\" & lcfilen, "Investor Group Details", "A1:G8", grvwbranchctcllimit.Columns.Count, grvwbranchctcllimit.RowCount, "")
    End Sub
    ''' <summary>
    ''' Tells the menu framework which main-menu item belongs to this form.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu

        Get
            Return frmMenu.mnubranchctclmaster
        End Get
    End Property
End Class

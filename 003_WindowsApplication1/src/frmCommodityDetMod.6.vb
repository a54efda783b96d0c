' Shows one active client's commodity items in a grid, where each item's Y/N flag can be edited
' and sent to the database procedure ZENSATRO.sp_commoditydetUpdate. Toolbar clicks raise private
' events that reach the Edit, Save, Refresh, Browse, Find and Exit handlers. Load, Browse, Find
' and Refresh all end in showClientDetails, which fills the header controls and the common client
' number and then calls ShowGridData to load the grid. Save writes the grid rows to a
' pipe-delimited file, sends it with Ftptransfer and calls the procedure with that file name and
' transmit flag N. The transmit button calls the same procedure with the rows passed inline and
' flag Y. Text comparison mode makes string tests such as the toolbar item names case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.IO

Public Class frmCommodityDetMod
    ''' <summary>
    ''' Builds and switches the toolbar state. Exit sets this field and the other helper objects to
    ''' Nothing just before Close, so no handler may use them after frmExit.
    ''' </summary>
    Dim moLDToolBar As New LDToolBar
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Action mode: Edit sets "U", Refresh sets "R" and refreshForm clears it. The Escape handler
    ''' offers to clear the form only when the mode is "I" or "U".
    ''' </summary>
    Dim mcUact As String
    Dim IsExiting As Boolean
    Dim mbFormClose As Boolean
    ''' <summary>
    ''' Suffix appended both to the local output path and to the file name that Save passes to the
    ''' procedure.
    ''' </summary>
    Dim ltmstring As String = ""
    Dim lcgeneratefile As String = ""
    ''' <summary>
    ''' Result of LD_ExecProcedure. Its first two characters are a status, where "99" is treated as
    ''' success, and the rest is the message shown to the user.
    ''' </summary>
    Dim LnRetval As String
    ''' <summary>
    ''' Code of the last client that showClientDetails found. Refresh and refreshForm reload from
    ''' it, so a search that finds no row leaves the previous client as the reload target.
    ''' </summary>
    Dim mcclientcode As String
    ''' <summary>
    ''' Set to "N" by Save and to "Y" by the transmit button, and passed to the procedure as
    ''' ictrasmit.
    ''' </summary>
    Dim lcSql As String = "", lcResult As String = "", ictransmit As String
    Dim lcfirm As String = ""
    ''' <summary>
    ''' Shared by Load, ShowGridData and FillRepo, and overwritten on each call. FillRepo ends by
    ''' setting it to Nothing, so the grid keeps its data only through the DefaultView it was bound
    ''' to.
    ''' </summary>
    Dim loDatatable As New DataTable
    ''' <summary>
    ''' Common client number of the client on screen. showClientDetails sets it, and both
    ''' ShowGridData's query and the two procedure calls depend on it.
    ''' </summary>
    Dim mncomclnumber As Integer
    Friend Repolemcxsubcategory As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' Editor assigned to the CFLAG grid column by FillRepo, so that the stored Y and N values
    ''' appear as Yes and No. Load adds its two items.
    ''' </summary>
    Friend repoleYorN As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    ''' <summary>
    ''' brMainMenu_ItemClick is the only code that raises these events, so each toolbar action
    ''' reaches its handler through that one dispatcher.
    ''' </summary>
    Private Event frmEdit()
    Private Event frmRefresh()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmExit()
    Private Event frmFind()
    ''' <summary>
    ''' Lists active clients (status 'T') with their firm, account type and LD code, using Oracle
    ''' (+) outer joins on the detail and bank tables. The dialog returns the chosen CClientcode, or
    ''' an empty string when nothing is picked.
    ''' </summary>
    Private Sub frmCommodityDetMod_frmBrowse() Handles Me.frmBrowse
        Dim lookup As New FrmCommonBrowse
        Dim loEx As Exception
        Try
            lcSql = ""
            lcSql += " SELECT TBLCLMAST.CClientcode as ""Client Code"" ,tblclmast.cclientname as ""Client Name"",TBLCLMAST.ncommonclientnumber as ""Common Client Number"",TBLLDCLDETAILS.Cfirmnumber as ""Firm Number"","
            lcSql += " TBLACCOUNTTYPE.CACCOUNTDESC as ""Account Type"",TBLLDCLDETAILS.COWNCODE AS ""LD Client Code"""
            lcSql += " FROM TBLCLMAST, TBLLDCLDETAILS,TBLLDCLDPBANK,TBLACCOUNTTYPE"
            lcSql += " where TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcSql += " and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber (+)"
            lcSql += " and TBLLDCLDETAILS.Cfirmnumber=tblldcldpbank.cfirmnumber and tblclmast.naccounttype=TBLACCOUNTTYPE.NACCOUNTTYPE"
            lcSql += " and TBLCLMAST.cclientstatus = 'T'"
            lcSql += " ORDER BY TBLCLMAST.CClientcode"
            With lookup
                .pcBrowFormCap = "Browse -" & Me.Text.ToString
                .pcColWidth = "250,250,250,250,250"
                .pcBrowQuery = lcSql
                .pcBrowseInputString = "CClientcode"
                .ShowDialog(Me)
            End With
            If lookup.pcBrowRetString = "" Then Exit Sub
            ' The controls are cleared only after a choice is made, so cancelling the dialog
            ' leaves the current client on screen.
            moLdcommFunc.LD_ClearControls(Me)
            showClientDetails(lookup.pcBrowRetString)
        Catch ex As Exception
            loEx = ex
            CatchOperations(loEx, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Unlocks the controls and then locks the identity fields again, so only the category lookups
    ''' and the grid flags can be changed. Exit and the transmit button stay disabled until Save or
    ''' Refresh, and FillRepo binds the Yes/No editor again now that the grid has columns.
    ''' </summary>
    Private Sub frmCommodityDetMod_frmEdit() Handles Me.frmEdit
        mcUact = "U"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
        For Each Item In brMainMenu.Items
            If Item.name = "Exit" Then
                Item.enabled = False
            End If
        Next
        leAcType.Enabled = False
        ctxtclientcode.Enabled = False
        ctxtClientName.Enabled = False
        ctxtLdCode.Enabled = False
        lelduccclientcategory.Enabled = False
        grvwldcommoditydet.OptionsBehavior.Editable = True
        btnTransmitInLD.Enabled = False
        FillRepo()
    End Sub

    ''' <summary>
    ''' Load disables the window close button, so this prompt is how the form closes. It enables the
    ''' main menu entry that opens the form again before releasing the helpers and closing.
    ''' </summary>
    Private Sub frmCommodityDetMod_frmExit() Handles Me.frmExit
        Dim loEx As Exception
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text.ToString, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                mbFormClose = True
                frmMenu.mnuCommDetailsMod.Enabled = True
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDataTable = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            loEx = ex
            CatchOperations(loEx, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Searches active clients on the caption§column pairs listed below, which are separated by ¥.
    ''' The chosen row comes back as a ¥-separated string with the client code first, so "C1¥Name¥…"
    ''' loads client C1.
    ''' </summary>
    Private Sub frmCommodityDetMod_frmFind() Handles Me.frmFind
        Dim lookup As New frmCommonSearch
        Dim loEx As Exception
        Dim lcArr() As String
        Try
            lcSql = ""
            lcSql += " SELECT TBLCLMAST.CClientcode as ""Client Code"" ,tblclmast.cclientname as ""Client Name"",TBLCLMAST.ncommonclientnumber as ""Common Client Number"",TBLLDCLDETAILS.Cfirmnumber as ""Firm Number"","
            lcSql += " TBLACCOUNTTYPE.CACCOUNTDESC as ""Account Type"",TBLLDCLDETAILS.COWNCODE AS ""LD Client Code"","
            lcSql += " TBLLDCLDPBANK.cuccclientcategory as ""UCC Client Category"",TBLLDCLDPBANK.CUCCCLIENTSUBCATEGORY as ""UCC Client Subcategory"""
            lcSql += " FROM TBLCLMAST, TBLLDCLDETAILS,TBLLDCLDPBANK,TBLACCOUNTTYPE"
            lcSql += " where TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcSql += " and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber (+)"
            lcSql += " and TBLLDCLDETAILS.Cfirmnumber=tblldcldpbank.cfirmnumber and tblclmast.naccounttype=TBLACCOUNTTYPE.NACCOUNTTYPE"
            lcSql += " and TBLCLMAST.cclientstatus = 'T'"
            With lookup
                pHelpon = ""
                .pcSearchFormCap = "Find : " & Me.Text.ToString
                .StartPosition = FormStartPosition.CenterParent
                .SearchFiledsList = "Client Code§tblclmast.cclientcode¥Client Name§tblclmast.cclientname¥Client Number§tblclmast.ncommonclientnumber¥LD Code§tblldcldetails.cowncode"
                .SearchSQL = lcSql
                ' The search dialog's result is read after ShowDialog returns. An empty ResultList
                ' means no row was chosen, and the form is left unchanged.
                .ctxtSreachText.Text.ToUpper()
                .OrderBy = " Order by tblclmast.cclientcode "
                .ShowDialog()
            End With
            If lookup.ResultList.Trim = "" Then Exit Sub
            lcArr = Split(lookup.pcSearchRetString, "¥")
            ' The chosen code is also stored in PcClientCode before the form is cleared and
            ' reloaded.
            PcClientCode = lcArr(0).ToString.Trim
            moLdcommFunc.LD_ClearControls(Me)
            showClientDetails(PcClientCode.ToString)
        Catch ex As Exception
            loEx = ex
            CatchOperations(loEx, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to view mode with Save disabled and reloads mcclientcode. The wait form is
    ''' closed on both the success path and the failure path.
    ''' </summary>
    Private Sub frmCommodityDetMod_frmRefresh() Handles Me.frmRefresh
        Dim loEx As Exception
        Try
            WaitForm.Instance("Refreshing...", Me) = True
            mcUact = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each Item In brMainMenu.Items
                If Item.name = "Save" Then
                    Item.enabled = False
                Else
                    Item.enabled = True
                End If
            Next

            showClientDetails(mcclientcode)
            grvwldcommoditydet.OptionsBehavior.Editable = False
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            WaitForm.Instance("Loading...", Nothing) = False
            loEx = ex
            CatchOperations(loEx, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Writes the visible grid rows to a local file, uploads it, and calls the update procedure
    ''' with the file name and transmit flag N. A reply starting with "99" refreshes the form. Any
    ''' other reply shows its message and leaves the edits in place.
    ''' </summary>
    Private Sub frmCommodityDetMod_frmSave() Handles Me.frmSave
        Dim lnstr As String
        Dim srFile As StreamWriter
        Dim lcarrayList As ArrayList
        Dim loEx As Exception
        Try
            Dim loDialogRes As String
            Dim lcfilename As String = ""
            Dim lcfiledir As String = ""
            loDialogRes = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Text, MessageBoxButtons.YesNoCancel)
            If loDialogRes = vbYes Then
                ictransmit = "N"
                ' The local path is the output folder, then "\commodityitemdetail", then
                ' ltmstring. The same name without the backslash goes to the procedure as
                ' icfilename.
                lcfiledir = "\commodityitemdetail" & ltmstring
                lcfilename = "commodityitemdetail" & ltmstring
                ' False overwrites any earlier file of the same name, and Encoding.Default writes
                ' with the system's ANSI code page.
                srFile = New StreamWriter(gcLocalOutPutFolder & lcfiledir, False, System.Text.Encoding.Default)

                ' Commits the cell being edited, so that the values read below include the user's
                ' last change.
                grvwldcommoditydet.CloseEditor()
                grvwldcommoditydet.ValidateEditor()

                ' Rows are read in grid order, and the loop stops at the first blank item, so no
                ' row after it is written. An item A with flag Y on exchange E becomes the line
                ' "A|Y|E".
                For lnRow = 0 To grvwldcommoditydet.RowCount - 1
                    If grvwldcommoditydet.GetRowCellValue(lnRow, "CCOMMODITYITEM").ToString.Trim = "" Then
                        Exit For
                    End If
                    lnstr = ""
                    lnstr = lnstr & grvwldcommoditydet.GetRowCellValue(lnRow, "CCOMMODITYITEM").ToString & "|"
                    lnstr = lnstr & grvwldcommoditydet.GetRowCellValue(lnRow, "CFLAG") + "|"
                    lnstr = lnstr & grvwldcommoditydet.GetRowCellValue(lnRow, "CEXCHANGE")
                    srFile.WriteLine(lnstr)
                Next
                ' A closing line of four pipes follows the item lines.
                srFile.WriteLine("||||")
                srFile.Close()
                ' If the upload fails, the procedure is not called and the form stays in edit
                ' mode.
                If Not Ftptransfer(gcLocalOutPutFolder, lcfilename) Then
                    Exit Sub
                End If

                ' Each entry is a ¥-separated string whose last field carries the value from the
                ' form. The item details entry is left empty because the items travel in the
                ' uploaded file.
                lcarrayList = New ArrayList
                With lcarrayList
                    .Add("oresult¥o¥c¥")
                    .Add("incommonclientnumber¥i¥n¥" & mncomclnumber)
                    .Add("icfilename¥i¥c¥" & lcfilename)
                    .Add("icfiledir¥i¥c¥" & gcOutputfolder)
                    .Add("iccommcategory¥i¥c¥" & leldcommoditycategory.EditValue)
                    .Add("icuccclientSubcategory¥i¥c¥" & lelduccclientSubcategory.EditValue)
                    .Add("icCommodityitemdetails¥i¥c¥")
                    .Add("ictrasmit¥i¥c¥" & ictransmit)
                End With
                ' The LD code is checked before the procedure runs. When it is
                ' empty, the procedure is not called and the form reloads.
                If ctxtLdCode.Text = "" Then
                    XtraMessageBox.Show("No data Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    refreshForm()
                    Exit Sub
                End If
                ' A reply beginning "99" shows the rest as a message and then reloads in view
                ' mode. Any other reply shows its message and stops, so the user can correct the
                ' edits. The reply must be at least two characters long for Substring to work.
                LnRetval = LD_ExecProcedure("ZENSATRO.sp_commoditydetUpdate", lcarrayList, gcUserId, gcUserPass, gcDataString(0), 1)
                If LnRetval.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(LnRetval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(LnRetval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                refreshForm()
            End If
            ' Reached after a successful save and after a No or Cancel answer. It re-enables the
            ' transmit button that Edit disabled.
            btnTransmitInLD.Enabled = True
        Catch ex As Exception
            ' Closes the writer when the exception happened after the file was opened, so the file
            ' is not left locked.
            If srFile IsNot Nothing Then srFile.Close()
            loEx = ex
            CatchOperations(loEx, Me)
        End Try
    End Sub

    ''' <summary>
    ''' KeyPreview, set in Load, lets the form see Escape before the focused control does. The
    ''' prompt appears only in insert or update mode, and Yes reloads the saved client data.
    ''' </summary>
    Private Sub frmCommodityDetMod_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If mcUact = "I" Or mcUact = "U" Then
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Me.Text.ToString, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    refreshForm()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pins the form to the top-left corner and builds the toolbar from caption$number entries. It
    ''' starts in view mode with Save disabled and each item's hint set to its name, then shows the
    ''' first active client returned.
    ''' </summary>
    Private Sub frmCommodityDetMod_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lcarr As New ArrayList
        Dim lcHints As String = ""
        Dim loEx As Exception
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Me.KeyPreview = True
            brMainMenu.Images = imgBankMaster
            With lcarr
                .Add("&Edit$0")
                .Add("&Save$1")
                .Add("&Refresh$2")
                .Add("&Browse$3")
                .Add("&Find$4")
                .Add("&Exit$5")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar5, lcarr)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each Item In brMainMenu.Items
                If Item.name = "Save" Then
                    Item.enabled = False
                Else
                    Item.enabled = True
                End If
                Item.hint = Item.name
            Next

            With repoleYorN.Items
                ' Yes stores "Y" with image 0, and No stores "N" with image 1.
                .AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Yes", "Y", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("No", "N", 1)})
            End With
            FillRepo()
            lcSql = ""
            lcSql += " SELECT TBLCLMAST.CClientcode from tblclmast where TBLCLMAST.cclientstatus = 'T'"
            ' The query has no ORDER BY, so the client shown first is whichever row the database
            ' returns first. An empty result leaves the form blank.
            loDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcHints)
            If loDatatable.Rows.Count > 0 Then
                mcclientcode = loDatatable.Rows(0)("CClientcode").ToString.Trim
                showClientDetails(mcclientcode)
            End If
            WaitForm.Instance("Loading...", Nothing) = False
            SetWorkingSet()
            grvwldcommoditydet.OptionsBehavior.Editable = False
            btnTransmitInLD.Enabled = True
        Catch ex As Exception
            WaitForm.Instance("Loading...", Nothing) = False
            loEx = ex
            CatchOperations(loEx, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one active client by code, with apostrophes doubled for the SQL literal, so A'B is
    ''' sent as A''B. Fields and state change only when a row is found. ShowGridData runs last
    ''' because it needs mncomclnumber.
    ''' </summary>
    Private Sub showClientDetails(lcClientcode As String)
        Dim lcSql As String = ""
        Dim mcsqlstr As String = ""
        Dim loTable As New DataTable
        Try
            lcSql = ""
            lcSql += " SELECT TBLCLMAST.ncommonclientnumber,TBLCLMAST.CClientcode ,tblclmast.cclientname,"
            lcSql += " tblclmast.naccounttype,TBLLDCLDETAILS.COWNCODE AS ""LD Client Code"","
            lcSql += " TBLLDCLDPBANK.CUCCCLIENTSUBCATEGORY as CUCCCLIENTSUBCATEGORY,TBLLDCLDPBANK.cuccclientcategory as cuccclientcategory,tblldcldpbank.ccommoditycategory as ccommoditycategory "
            lcSql += " FROM TBLCLMAST, TBLLDCLDETAILS,TBLLDCLDPBANK"
            lcSql += " where TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER (+) "
            lcSql += " and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber(+)"
            lcSql += " and TBLLDCLDETAILS.Cfirmnumber=tblldcldpbank.cfirmnumber"
            lcSql += " and TBLCLMAST.cclientcode =  '" & Replace(lcClientcode, "'", "''") & "' "
            lcSql += " and TBLCLMAST.cclientstatus = 'T'"
            loTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), mcsqlstr)

            If loTable.Rows.Count > 0 Then
                mcclientcode = lcClientcode
                ' The number is converted through its string form into the Integer field, so
                ' "1045" becomes 1045.
                mncomclnumber = loTable.Rows(0)("ncommonclientnumber").ToString
                mnAccounttype = loTable.Rows(0)("naccounttype")
                ctxtclientcode.Text = loTable.Rows(0)("CClientcode").ToString
                ctxtClientName.Text = loTable.Rows(0)("cclientname").ToString
                leAcType.EditValue = loTable.Rows(0)("naccounttype")
                ' The category and commodity category lists are built from trimmed columns, so the
                ' trimmed values here let EditValue match a list entry.
                lelduccclientSubcategory.EditValue = loTable.Rows(0)("CUCCCLIENTSUBCATEGORY").ToString.Trim
                lelduccclientcategory.EditValue = loTable.Rows(0)("cuccclientcategory").ToString.Trim
                leldcommoditycategory.EditValue = loTable.Rows(0)("ccommoditycategory").ToString.Trim
                ctxtclientcode.Enabled = False
                ctxtClientName.Enabled = False
                leAcType.Enabled = False
                ctxtLdCode.Text = Trim(loTable.Rows(0)("LD Client Code").ToString)
                ShowGridData()
            End If
        Catch ex As Exception
            Dim loEx As Exception
            loEx = ex
            CatchOperations(loEx, Me)
        End Try
    End Sub

    ''' <summary>
    ''' HandleCreated can fire again if the control's handle is recreated. The DataSource check
    ''' skips the setup when a source is already set, which stops the lookup columns from being
    ''' added twice.
    ''' </summary>
    Private Sub leAcType_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAcType.HandleCreated
        Dim loEx As Exception
        Try
            If leAcType.Properties.DataSource Is Nothing Then
                lcSql = ""
                lcSql += "SELECT NACCOUNTTYPE,CACCOUNTDESC FROM TBLACCOUNTTYPE "
                leAcType.Properties.DataSource = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult).DefaultView

                With leAcType.Properties
                    .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .SearchMode = SearchMode.AutoComplete
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CACCOUNTDESC", 20, "Ac Desc"))
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NACCOUNTTYPE", 10, "Ac Code"))
                    .DisplayMember = "CACCOUNTDESC"
                    .ValueMember = "NACCOUNTTYPE"
                    ' Shows only the description, while EditValue holds NACCOUNTTYPE as set by
                    ' showClientDetails.
                    .Columns("NACCOUNTTYPE").Visible = False
                    .ShowPopupShadow = False
                End With
            End If
        Catch ex As Exception
            loEx = ex
            CatchOperations(loEx, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Combines the client's saved items with every master item the client has not saved yet, and
    ''' gives the unsaved ones flag 'N'. For example, master items A and B with A saved as Y give
    ''' the rows A/Y and B/N. The master items are read through the CMLDLINK database link.
    ''' </summary>
    Private Sub ShowGridData()
        lcSql = ""
        lcSql += " SELECT TBLLDCLCOMMODITYITEMS.CEXCHANGE,UPPER(TRIM(TBLLDCLCOMMODITYITEMS.CCOMMODITYITEM)) CCOMMODITYITEM, TBLLDCLCOMMODITYITEMS.CFLAG FROM TBLLDCLCOMMODITYITEMS  "
        lcSql += " WHERE TBLLDCLCOMMODITYITEMS.NCOMMONCLIENTNUMBER = " & mncomclnumber & " "
        lcSql += " UNION"
        lcSql += " SELECT TBLCOMMODITYITEM.CEXCHANGECODE,UPPER(TRIM(TBLCOMMODITYITEM.CCOMMODITYITEM)) CCOMMODITYITEM ,'N' AS CFLAG "
        lcSql += " FROM TBLCOMMODITYITEM@CMLDLINK "
        ' The exchange code and the upper-cased, trimmed item are compared together, so the same
        ' item on a second exchange still appears as its own row.
        lcSql += " WHERE (TBLCOMMODITYITEM.CEXCHANGECODE,UPPER(TRIM(TBLCOMMODITYITEM.CCOMMODITYITEM))) NOT IN (SELECT TBLLDCLCOMMODITYITEMS.CEXCHANGE,UPPER(TRIM(TBLLDCLCOMMODITYITEMS.CCOMMODITYITEM)) FROM TBLLDCLCOMMODITYITEMS WHERE NCOMMONCLIENTNUMBER  = " & mncomclnumber & ")"
        lcSql += " ORDER BY CCOMMODITYITEM "
        loDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
        ' When the query returns no rows, the grid's data source is not replaced.
        If loDatatable IsNot Nothing Then
            If loDatatable.Rows.Count > 0 Then
                grconldcommoditydet.DataSource = loDatatable.DefaultView
                grvwldcommoditydet.BestFitColumns()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends each toolbar click to its event by item name. Option Compare Text makes the name tests
    ''' case-insensitive, and a name that matches none of them does nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Dim loEx As Exception
        Try
            If e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            End If
        Catch ex As Exception
            loEx = ex
            CatchOperations(loEx, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Lists distinct trimmed UCC category descriptions. The value and display members are the same
    ''' column, so EditValue is the description text itself.
    ''' </summary>
    Private Sub lelduccclientcategory_HandleCreated(sender As Object, e As EventArgs) Handles lelduccclientcategory.HandleCreated
        Dim loEx As Exception
        Try
            With lelduccclientcategory
                If .Properties.DataSource Is Nothing Then
                    lcSql = ""
                    lcSql += "Select distinct trim(cucccategorydesc) AS ""CUCCCLIENTCATEGORY"" from tbllducccategory@CMLDLINK  "
                    .Properties.DataSource = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CUCCCLIENTCATEGORY", 10, "UCC Category"))
                    .Properties.DisplayMember = "CUCCCLIENTCATEGORY"
                    .Properties.ValueMember = "CUCCCLIENTCATEGORY"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            loEx = ex
            CatchOperations(loEx, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the subcategory description but stores the code, so Save and transmit send CSUBCATCODE
    ''' as icuccclientSubcategory.
    ''' </summary>
    Private Sub lelduccclientSubcategory_HandleCreated(sender As Object, e As EventArgs) Handles lelduccclientSubcategory.HandleCreated
        Dim loEx As Exception
        Try
            With lelduccclientSubcategory
                If .Properties.DataSource Is Nothing Then
                    lcSql = ""
                    lcSql += "SELECT CSUBCATCODE , CSUBCATDESC FROM tbllduccsubcategory@cmldlink "
                    .Properties.DataSource = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSUBCATDESC", 10, "UCC SubCategory"))
                    .Properties.DisplayMember = "CSUBCATDESC"
                    .Properties.ValueMember = "CSUBCATCODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            loEx = ex
            CatchOperations(loEx, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads mcclientcode in view mode and clears the action mode. Unlike Refresh, it shows no
    ''' wait form and runs FillRepo after the reload. Save, Escape, an empty LD code and a failed
    ''' transmit all call it.
    ''' </summary>
    Private Sub refreshForm()
        Dim loEx As Exception
        Try
            mcUact = ""
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each Item In brMainMenu.Items
                If Item.name = "Save" Then
                    Item.enabled = False
                Else
                    Item.enabled = True
                End If
            Next
            grvwldcommoditydet.OptionsBehavior.Editable = False
            showClientDetails(mcclientcode)
            FillRepo()
        Catch ex As Exception
            loEx = ex
            CatchOperations(loEx, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the master commodity items and uses them to set up Repolemcxsubcategory. The Yes/No
    ''' editor is put on the CFLAG column only when rows come back. Errors, including a grid that
    ''' has no CFLAG column yet, go to CatchOperations with no owner form.
    ''' </summary>
    Private Sub FillRepo()
        Dim loEx As Exception
        Try
            loDatatable = Nothing
            lcSql = ""
            lcSql = " SELECT TBLCOMMODITYITEM.CEXCHANGECODE AS CEXCHANGE, UPPER(TRIM(TBLCOMMODITYITEM.CCOMMODITYITEM)) as CCOMMODITYITEM ,'N' AS CFLAG "
            lcSql += " FROM TBLCOMMODITYITEM@CMLDLINK "
            lcSql += " ORDER BY CCOMMODITYITEM "
            loDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
            If loDatatable IsNot Nothing Then
                If loDatatable.Rows.Count > 0 Then
                    With Repolemcxsubcategory
                        .ValueMember = "CCATEGORYCODE"
                        .DisplayMember = "CCATEGORYDESC"
                        .DataSource = loDatatable.DefaultView
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .TextEditStyle = TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    grvwldcommoditydet.Columns("CFLAG").ColumnEdit = repoleYorN
                End If
            End If
            loDatatable = Nothing
        Catch ex As Exception
            loEx = ex
            CatchOperations(loEx, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the commodity categories with trimmed code and description and hides column 0, the
    ''' code. EditValue holds the code, which Save and transmit send as iccommcategory.
    ''' </summary>
    Private Sub leldcommoditycategory_HandleCreated(sender As Object, e As EventArgs) Handles leldcommoditycategory.HandleCreated
        Dim loEx As Exception
        Try
            With leldcommoditycategory
                If .Properties.DataSource Is Nothing Then
                    lcSql = " "
                    lcSql += "Select trim(ccategorycode) as  ccategorycode, trim(ccategorydesc) as ccategorydesc from tblldcommcategory@cmldlink "
                    .Properties.DataSource = GetDataTable(lcSql)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCATEGORYCODE", 10, "UCC SubCategory"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCATEGORYDESC", 100, "UCC SubCategory"))
                    .Properties.DisplayMember = "CCATEGORYDESC"
                    .Properties.ValueMember = "CCATEGORYCODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            loEx = ex
            CatchOperations(loEx, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the grid rows inline to the same procedure, with empty file fields and transmit flag
    ''' Y. As in Save, the loop stops at the first blank item. Two rows become "E~A~Y~|E~B~N~|", in
    ''' the order exchange, item, flag.
    ''' </summary>
    Private Sub btnTransmitInLD_Click(sender As Object, e As EventArgs) Handles btnTransmitInLD.Click
        Dim loDialogRes As String
        Dim lcstr As String
        Dim lcarrayList As ArrayList
        loDialogRes = XtraMessageBox.Show("Do You Want To Transmit In Ld", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        If loDialogRes = vbYes Then
            ictransmit = "Y"
            grvwldcommoditydet.CloseEditor()
            grvwldcommoditydet.ValidateEditor()
            For lnRow = 0 To grvwldcommoditydet.RowCount - 1
                If grvwldcommoditydet.GetRowCellValue(lnRow, "CCOMMODITYITEM").ToString.Trim = "" Then
                    Exit For
                End If
                lcstr = lcstr & grvwldcommoditydet.GetRowCellValue(lnRow, "CEXCHANGE") + "~" + grvwldcommoditydet.GetRowCellValue(lnRow, "CCOMMODITYITEM").ToString + "~" + grvwldcommoditydet.GetRowCellValue(lnRow, "CFLAG") + "~|"
            Next
            lcarrayList = New ArrayList
            With lcarrayList
                .Add("oresult¥o¥c¥")
                .Add("incommonclientnumber¥i¥n¥" & mncomclnumber)
                .Add("icfilename¥i¥c¥")
                .Add("icfiledir¥i¥c¥")
                .Add("iccommcategory¥i¥c¥" & leldcommoditycategory.EditValue)
                .Add("icuccclientSubcategory¥i¥c¥" & lelduccclientSubcategory.EditValue)
                .Add("icCommodityitemdetails¥i¥c¥" & lcstr)
                .Add("ictrasmit¥i¥c¥" & ictransmit)
            End With
            ' With no LD code, the procedure is not called and the form reloads.
            If ctxtLdCode.Text = "" Then
                XtraMessageBox.Show("No data Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                refreshForm()
                Exit Sub
            End If
            LnRetval = LD_ExecProcedure("ZENSATRO.sp_commoditydetUpdate", lcarrayList, gcUserId, gcUserPass, gcDataString(0), 1)
            ' A reply other than "99" shows its message and reloads the saved data. A successful
            ' reply shows its message and leaves the grid as it is.
            If LnRetval.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(LnRetval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                refreshForm()
                Exit Sub
            End If
            XtraMessageBox.Show(LnRetval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If

    End Sub
End Class

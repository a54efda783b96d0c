' Maintains the commodity items listed per exchange, using toolbar-driven handlers over
' TBLCOMMODITYITEM reached through a database link. brMainMenu_ItemClick turns each toolbar click
' into a private event, and the Add, Save, Delete, Browse, Excel and Exit handlers respond to
' those events. mcUact carries the pending action into sp_commodityitemaster: "I" after Add, "D"
' during Delete, and cleared by refreshForm. mcExchange and mcCommodityItem hold the item last
' loaded or browsed, so refreshForm can show it again after a save or delete. Option Compare Text
' makes the string tests in the file, such as toolbar item names, ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports WindowsApplication1.ModDataCall
Imports CCMService.Common
Imports CCMService.Authentication


Public Class frmCommoditymaster

    Dim moLDToolBar As New LDToolBar
    Dim moDataTable As New DataTable
    Dim moViewGrid As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    Dim moClientMasterHelper As ClientMaster_Helper
    Dim mCucat As String
    Dim IsExiting As Boolean
    Dim mbFormClose As Boolean

    ''' <summary>
    ''' Raised only by brMainMenu_ItemClick and handled inside this form.
    ''' </summary>
    Private Event frmAdd()
    Private Event frmDelete()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmExcel()
    Private Event frmExit()

    ''' <summary>
    ''' Shared SQL buffer used by Browse, Save, Load, the exchange lookup and ShowGridData; each of
    ''' them sets it to "" before building its own query.
    ''' </summary>
    Dim lcSql As String = ""
    Dim lcResult As String = ""
    Dim LnRetval As String = ""
    Dim mcUact As String
    ''' <summary>
    ''' Shared result table overwritten by Save's duplicate check, showClientDetails and
    ''' ShowGridData; the grid keeps the view it was bound to even after this field is reassigned.
    ''' </summary>
    Dim lodatatable As New DataTable
    ' Empty until an item is loaded or browsed: a save on a screen that opened on no item shows none again.
    Dim mcExchange As String = ""
    Dim mcCommodityItem As String = ""

    Private Sub frmCommoditymaster_frmAdd() Handles Me.frmAdd

        ' Checkrole() : check the user is register or not in LD_ROLEMASTER
        ' PARAMETERS
        'First      : Opertion
        'Second     : subentity
        If Not generalmodule.Checkrole("CommoditymasterADD", "") Then
            Return
        End If
        ' Save later passes this value to the stored procedure as icUact.
        mcUact = "I" 'Action Type is Inset in Add Event
        moLdcommFunc.LD_ClearControls(Me) 'for clean the  form controls 
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "New") ' set toolbar status
        ' Exit stays disabled while an entry is open; refreshForm turns it back on together with
        ' every other button except Save.
        For Each btnitem In Me.brMainMenu.Items
            If btnitem.name = "Exit" Then
                btnitem.enabled = False
            End If
        Next

        leExchange.Focus()
        ' Index 0 is the first code in the lookup list, which the HandleCreated query orders by
        ' code.
        leExchange.ItemIndex = 0

    End Sub

    Private Sub frmCommoditymaster_frmBrowse() Handles Me.frmBrowse
        Dim lcBrowse As New FrmCommonBrowse
        Try

            lcSql = ""
            ' The aliases "Exchange" and "Commodity Item" must match the names read with
            ' GetFocusedRowCellValue below, or those reads fail.
            lcSql = " SELECT TBLCOMMODITYITEM.CEXCHANGECODE AS ""Exchange"", UPPER(TRIM(TBLCOMMODITYITEM.CCOMMODITYITEM)) as ""Commodity Item"""
            lcSql = lcSql + " FROM TBLCOMMODITYITEM@CMLDLINK "

            lcSql = lcSql + " ORDER BY CCOMMODITYITEM "
            With lcBrowse
                .pcBrowFormCap = "Browse -" & Me.Text
                .pcColWidth = "250,250"
                .pcBrowQuery = lcSql
                .pcBrowseInputString = "CEXCHANGECODE,CCOMMODITYITEM"
                .ShowDialog(Me)
            End With
            ' An empty return string means the dialog closed without a selection, so the form is
            ' left as it was.
            If lcBrowse.pcBrowRetString = "" Then
                Return
            Else
                moLdcommFunc.LD_ClearControls(Me)
                mcExchange = lcBrowse.grvwBrowse.GetFocusedRowCellValue("Exchange").ToString()
                mcCommodityItem = lcBrowse.grvwBrowse.GetFocusedRowCellValue("Commodity Item").ToString()
                showClientDetails(mcExchange, mcCommodityItem)

                'Populate data into the grid  Added on 02/09/2018
                ShowGridData()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the exchange and item on screen to the same procedure Save uses, with action "D", and
    ''' refreshes the form only when the procedure reports success.
    ''' </summary>
    Private Sub frmCommoditymaster_frmDelete() Handles Me.frmDelete
        Dim mcObtn As String
        Dim mcArrlst As ArrayList
        Try
            If Not generalmodule.Checkrole("CommoditymasterDEL", "") Then
                Return
            End If
            mcUact = "D" 'Action Type is Delete 
            mcObtn = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            If mcObtn = vbYes Then
                mcArrlst = New ArrayList

                With mcArrlst
                    ' The first entry is marked o and has no value, while the action, exchange and
                    ' item follow as entries marked i with their values appended after the last
                    ' separator.
                    .Add("oresult¥o¥c¥")
                    .Add("icUact¥i¥c¥" & mcUact)
                    .Add("icexchange¥i¥c¥" & Me.leExchange.EditValue.ToString.Trim())
                    .Add("icCommodityitem¥i¥c¥" & Me.ctxtCommodityitem.Text.Trim)
                End With

                LnRetval = LD_ExecProcedure("ZENSATRO.sp_commodityitemaster", mcArrlst, gcUserId, gcUserPass, gcDataString(0), 1)
                ' The first two characters of the reply are a status and the rest is the message.
                ' A reply beginning "99" shows the rest and refreshes; any other prefix shows the
                ' message and leaves the form untouched. A reply shorter than two characters makes
                ' Substring throw, which CatchOperations handles.
                If LnRetval.Substring(0, 2) <> "99" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(LnRetval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(LnRetval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ' If the deleted item was the remembered one, showClientDetails finds no row
                    ' during the refresh, so the fields stay cleared.
                    Call refreshForm()
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmCommoditymaster_frmExcel() Handles Me.frmExcel
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Genarate Excel", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Exports the current grid view, so it contains whatever ShowGridData bound last.
            FrmSpreadSheet.ShowDocument(grvwldcommoditydet, Me, True, Nothing, Nothing, False, False, False)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub frmCommoditymaster_frmExit() Handles Me.frmExit
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                mbFormClose = True
                ' Re-enables the menu entry so the form can be opened again after it closes.
                frmMenu.mnuCommoditymaster.Enabled = True
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDataTable = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rejects a duplicate before asking for confirmation, then inserts through
    ''' sp_commodityitemaster using the same status convention as Delete.
    ''' </summary>
    Private Sub frmCommoditymaster_frmSave() Handles Me.frmSave
        Dim mcObtn As String
        Dim mcArrlst As ArrayList
        Try
            lcSql = ""
            lcSql = " select * from tblcommodityitem@cmldlink "
            lcSql = lcSql + " where cexchangecode ='" & Me.leExchange.Text.Trim().Replace("'", "''") & "'"
            ' The item is trimmed and upper-cased on both sides, so typing "Gold " when "GOLD" is
            ' stored gives 'GOLD' = 'GOLD' and reports a duplicate. Doubling each single quote
            ' keeps a quote inside the SQL literal.
            lcSql = lcSql + " and upper(trim(tblcommodityitem.ccommodityitem)) ='" & ctxtCommodityitem.Text.Trim().ToUpper().Replace("'", "''") & "'"
            lcSql = lcSql + " order by ccommodityitem "
            lodatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
            If lodatatable.Rows.Count > 0 Then
                XtraMessageBox.Show("Details already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            mcObtn = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            If mcObtn = vbYes Then
                mcArrlst = New ArrayList
                With mcArrlst
                    .Add("oresult¥o¥c¥")
                    .Add("icUact¥i¥c¥" & mcUact)
                    ' The duplicate check reads leExchange.Text, while the procedure receives
                    ' EditValue.
                    .Add("icexchange¥i¥c¥" & Me.leExchange.EditValue.ToString.Trim())
                    .Add("icCommodityitem¥i¥c¥" & Me.ctxtCommodityitem.Text.Trim)
                End With

                LnRetval = LD_ExecProcedure("ZENSATRO.sp_commodityitemaster", mcArrlst, gcUserId, gcUserPass, gcDataString(0), 1)
                If LnRetval.Substring(0, 2) <> "99" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(LnRetval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(LnRetval.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Call refreshForm()
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmCommoditymaster_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Only a pending insert or update asks before clearing; in any other state Escape does
            ' nothing.
            If (mcUact = "I" Or mcUact = "U") Then
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    refreshForm()
                End If
            End If
        End If
    End Sub

    Private Sub frmCommoditymaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ttd As String = ""
        moLdcommFunc.LD_DisableCloseButton(Me.Handle) ' Disable the Close button in window 
        Me.Top = 0
        Me.Left = 0
        Dim lcToolTip As New ArrayList
        Try
            With lcToolTip
                ' Each entry pairs a caption, whose & marks the access key, with a number after $.
                .Add("&Add$0")
                .Add("&Delete$1")
                .Add("&Save$2")
                .Add("Ex&cel$3")
                .Add("&Browse$4")
                .Add("E&xit$5")
            End With
            moLDToolBar.LD_ToolBar(Me, Me.brMainMenu, Me.Bar5, lcToolTip) 'Call the form load toobar

            ' Save starts disabled, and each button's hint is set to its name.
            For Each btnitem In Me.brMainMenu.Items
                If btnitem.name = "Save" Then
                    btnitem.enabled = False
                Else
                    btnitem.enabled = True
                End If
                btnitem.hint = btnitem.name
            Next
            leExchange.Enabled = False
            ctxtCommodityitem.Enabled = False

            lcSql = ""

            ' There is no ORDER BY, so the row shown first is whatever the database returns first.
            lcSql = lcSql + " SELECT TBLCOMMODITYITEM.CEXCHANGECODE AS CEXCHANGECODE,TBLCOMMODITYITEM.CCOMMODITYITEM as CCOMMODITYITEM FROM TBLCOMMODITYITEM@CMLDLINK "


            ' ttd receives the call's status text, which is not examined here.
            lodatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), ttd)
            If lodatatable.Rows.Count > 0 Then
                mcExchange = lodatatable.Rows(0)("CEXCHANGECODE").ToString().Trim
                mcCommodityItem = lodatatable.Rows(0)("CCOMMODITYITEM").ToString().Trim
                showClientDetails(mcExchange, mcCommodityItem)

                'Populate data into the grid  Added on 02/09/2018
                ShowGridData()
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' A toolbar item whose name is not one of these six does nothing.
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    Private Sub leExchange_HandleCreated(sender As Object, e As EventArgs) Handles leExchange.HandleCreated

        ' Clearing the source first makes the test below always true, so the exchange list reloads
        ' each time the handle is created.
        leExchange.Properties.DataSource = Nothing
        Try
            With leExchange
                If .Properties.DataSource Is Nothing Then

                    lcSql = ""
                    lcSql = lcSql + " Select distinct code as cexchange from exchange@cmldlink order by code "
                    .Properties.DataSource = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult).DefaultView
                    ' Columns are added only once, so a recreated handle does not duplicate the
                    ' Exchange column.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CEXCHANGE", 30, "Exchange"))
                    End If
                    .Properties.DisplayMember = "CEXCHANGE"
                    ' Display and value use the same column, so EditValue equals the code shown,
                    ' and Save and Delete send that code.
                    .Properties.ValueMember = "CEXCHANGE"
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the two fields with the stored row matching the exchange and item; if nothing matches,
    ''' the fields keep whatever they already held.
    ''' </summary>
    Private Sub showClientDetails(LcExchange As String, LcCommodityitem As String)
        Dim lcResult As String
        Dim lcdetail As String = ""
        lcResult = ""
        Try
            lcdetail = ""
            lcdetail = " select tblcommodityitem.cexchangecode as cexchangecode, upper(trim(tblcommodityitem.ccommodityitem)) as ccommodityitem "
            lcdetail = lcdetail + " from tblcommodityitem@cmldlink "
            lcdetail = lcdetail + " where cexchangecode ='" & LcExchange.Trim().Replace("'", "''") & "'"
            ' Only the stored column is upper-cased, so the item passed in must already be
            ' upper-case to match. Browse supplies an upper-cased value, while Load passes the
            ' stored text as it is.
            lcdetail = lcdetail + " and upper(trim(tblcommodityitem.ccommodityitem)) ='" & LcCommodityitem.Trim().Replace("'", "''") & "'"
            lcdetail = lcdetail + " order by ccommodityitem "
            lodatatable = LD_DataTable(lcdetail, gcUserId, gcUserPass, gcDataString(0), lcResult)
            If lodatatable.Rows.Count > 0 Then
                leExchange.Text = lodatatable.Rows(0)("cexchangecode").ToString().Trim
                ' The exchange is written to Text rather than EditValue.
                ctxtCommodityitem.Text = lodatatable.Rows(0)("ccommodityitem")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to browse mode: clears the action and the fields, locks editing, enables
    ''' every button but Save, then reloads the remembered item and the grid.
    ''' </summary>
    Private Sub refreshForm()
        Try
            mcUact = ""
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False) 'change the status enabled to false
            For Each btnitem In Me.brMainMenu.Items
                If btnitem.name = "Save" Then
                    btnitem.enabled = False
                Else
                    btnitem.enabled = True
                End If
            Next
            showClientDetails(mcExchange, mcCommodityItem)

            'Populate data into the grid  Added on 02/09/2018
            ShowGridData()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds every commodity item, in no set order, to the grid and resizes its columns to fit.
    ''' </summary>
    Private Sub ShowGridData()
        lcSql = ""

        lcSql = lcSql + " SELECT TBLCOMMODITYITEM.CEXCHANGECODE as ""Exchange Code"",UPPER(TRIM(TBLCOMMODITYITEM.CCOMMODITYITEM)) as ""Commodity Item"""
        lcSql = lcSql + " FROM TBLCOMMODITYITEM@CMLDLINK "

        lodatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
        If Not lodatatable Is Nothing Then
            ' A null or empty result leaves the grid bound to its previous view, so rows that were
            ' deleted can still appear.
            If lodatatable.Rows.Count > 0 Then
                grconldcommoditydet.DataSource = lodatatable.DefaultView
                grvwldcommoditydet.BestFitColumns()
            End If
        End If
    End Sub

End Class

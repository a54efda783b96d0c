' Lists outgoing document dispatch records (rows of tblinoutdocs whose cInoutFlag is 'O') and
' shows a chosen record's fields in the edit controls. On load, and again when Escape is
' confirmed, the form builds the toolbar and fills the courier lookup. It then shapes the
' selected-courier grid from an all-blank query, fills the details grid with every outgoing
' transaction, and fills the date grid with the distinct dispatch dates. Toolbar clicks are only
' re-raised as the frmAdd…frmExit events, so the work for each button is done by whatever handles
' those events. The shared flag mbentiredate controls whether FillGridDetails filters by date.
' FillGridDetails sets it back to True when it finishes, so a date-filtered call has to set it to
' False just before the call. Option Compare Text makes every string comparison here
' case-insensitive, including the menu item name checks.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmFormTrackerDispatched
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Prepares the form in browse state. The steps run in this order, and an exception at any step
    ''' sends control to CatchOperations, which skips every step after it.
    ''' </summary>
    Private Sub frmFormTrackerDispatched_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim lccmd As String
            Dim lcFields As ArrayList

            ' Each entry is a caption, with & marking its keyboard accelerator, followed by "$"
            ' and a number. brmainmenu_ItemClick matches items by the names Add…Exit, so a new
            ' entry here also needs a branch there before it does anything.
            lcFields = New ArrayList
            lccmd = ""
            With lcFields
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("&Refresh$4")
                .Add("&Browse$5")
                .Add("&Print$6")
                .Add("Ex&cel$7")
                .Add("E&xit$8")
            End With
            Call moLDToolBar.LD_ToolBar(Me, brmainmenu, Bar1, lcFields)
            Call Fillcombobox()
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Browse state: every toolbar item is enabled except Save. Each item's hint is set to
            ' its own name.
            For Each lomnuitem In brmainmenu.Items
                If lomnuitem.name = "Save" Then
                    lomnuitem.enabled = False
                Else
                    lomnuitem.enabled = True
                End If
                lomnuitem.hint = lomnuitem.name
            Next lomnuitem

            ' Selects the second entry of cmbIOFlag, since the index is zero-based.
            cmbIOFlag.SelectedIndex = 1
            cmdAccept.Visible = False
            cmdrefresh.Visible = False
            cmdAddnew.Visible = False
            cmdAccept.Enabled = False
            cmdrefresh.Enabled = False

            ' The grid is shaped here so its column layout exists before any transaction is
            ' picked. The date passed to FillGridDetails has no effect because mbentiredate is
            ' True. Row 0 of grvwDate is read before FillDateGrid has run in this method.
            loadselectedgrid()
            mbentiredate = True
            FillGridDetails(CDate(grvwDate.GetRowCellValue(0, "DispatchedDate")))

            FillDateGrid()

            grvwcourierDetails.Focus()
            ' The check editor stores decimal 1 for checked and 0 for unchecked. Null and grayed
            ' values are also shown as 0.
            With repochkclient
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .NullStyle = StyleIndeterminate.Inactive
                .NullText = 0D
                .ValueGrayed = 0D
            End With

            ' Called at the end of the Try block, so it is skipped when an earlier step throws.
            WaitForm.Instance("Loading...", Nothing) = False
        Catch exc As Exception
            Call CatchOperations(exc, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Escape asks the user to confirm, then clears all controls and the branch label. It sets
    ''' mcUact to "R" and repeats the load-time reloads, so the form returns to its initial browse
    ''' state. F1 opens ZENSATRO.chm from the application folder at topic id 2969.
    ''' </summary>
    Private Sub frmFormTrackerDispatched_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    mcUact = "R"
                    moLdcommFunc.LD_ClearControls(Me)
                    lblBranchName.Text = ""
                    moLdcommFunc.LD_EnableChange(Me, False)
                    ' Unlike on load, the hints are not reset here; they keep the values set
                    ' during load.
                    For Each lomnuitem In brmainmenu.Items
                        If lomnuitem.name = "Save" Then
                            lomnuitem.enabled = False
                        Else
                            lomnuitem.enabled = True
                        End If
                    Next lomnuitem

                    loadselectedgrid()
                    mbentiredate = True
                    FillGridDetails(CDate(grvwDate.GetRowCellValue(0, "DispatchedDate")))
                    FillDateGrid()

                    ' Puts the focus back on the first date row, which holds the latest dispatch
                    ' date once FillDateGrid has finished.
                    grvwDate.FocusedRowHandle = 0
                    cmdAccept.Visible = False
                    cmdrefresh.Visible = False
                    cmdAddnew.Visible = False
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2969")
            End If
        Catch exc As Exception
            Call CatchOperations(exc, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Matches on the clicked item's Name and raises the event for it. Names outside the nine
    ''' listed do nothing. Thanks to Option Compare Text, "save" would match "Save".
    ''' </summary>
    Private Sub brmainmenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brmainmenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Print" Then
                RaiseEvent frmPrint()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch exc As Exception
            Call CatchOperations(exc, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads code/name pairs from tblcouriermaster into the lecourieredit lookup, using the first
    ''' connection string in gcDataString.
    ''' </summary>
    Private Sub Fillcombobox()
        Dim lccmd As String
        Dim lcTemp As String
        Try
            lccmd = ""
            lccmd = lccmd & " Select tblcouriermaster.ccouriercode as ""CODE"","
            lccmd = lccmd & " tblcouriermaster.ccouriername as ""NAME"" "
            lccmd = lccmd & " from tblcouriermaster tblcouriermaster "

            lcTemp = LD_FillLookUpCombo(lecourieredit, lccmd, gcUserId, gcUserPass, gcDataString(0), Nothing)
        Catch exc As Exception
            Call CatchOperations(exc, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Builds a query that returns only blank literals under the same column names as
    ''' fillSelectedGrid. The grid can therefore be bound and its columns sized and hidden before
    ''' any real transaction is shown. It returns one blank row per row of tblclmast. If that table
    ''' is empty, nothing is bound and no columns are configured.
    ''' </summary>
    Private Sub loadselectedgrid()
        Dim lcErrStr As String
        Dim lccmd As String
        Try
            moblanktable = Nothing
            lcErrStr = ""
            lccmd = ""
            lccmd = lccmd & " Select '' as ""Flag"","
            lccmd = lccmd & " '' as ""TranNo"","
            lccmd = lccmd & " '' as ""SubtranNo"","
            lccmd = lccmd & " '' as ""ComClNo"","
            lccmd = lccmd & " '' as ""ClientCode"","
            lccmd = lccmd & " '' as ""ClientName"","
            ' to_date on an empty string gives a null value of date type. That makes DocDt and
            ' DisptDt date columns, so repodateedit can be attached to them below.
            lccmd = lccmd & "to_date('','dd/MM/yyyy') as ""DocDt"","
            lccmd = lccmd & "to_date('','dd/MM/yyyy') as ""DisptDt"","
            lccmd = lccmd & " '' as ""Branch"","
            lccmd = lccmd & " '' as ""Remarks"","
            lccmd = lccmd & " '' as ""Operator"","
            lccmd = lccmd & " '' as ""Ccode"","
            lccmd = lccmd & " '' as ""Courier"","
            lccmd = lccmd & " '' as ""Refno"","
            lccmd = lccmd & " '' as ""I/O"","
            lccmd = lccmd & " '' as ""Qty"","
            lccmd = lccmd & " '' as ""Source"""
            lccmd = lccmd & " from tblclmast tblclmast"

            moblanktable = LD_DataTable(lccmd, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If moblanktable.Rows.Count > 0 Then
                grConSelectedCourier.DataSource = moblanktable.DefaultView

                With grvwSelectedCourier
                    .OptionsBehavior.Editable = False
                    .OptionsView.ColumnAutoWidth = True
                    .Columns("Qty").Width = 40
                    .Columns("Courier").Width = 65
                    .Columns("Remarks").Width = 180
                    .Columns("ClientName").Width = 120
                    .Columns("ClientCode").Width = 90
                    .Columns("Flag").Visible = False
                    .Columns("TranNo").Visible = False
                    .Columns("SubtranNo").Visible = False
                    .Columns("ComClNo").Visible = False
                    .Columns("Qty").Visible = False
                    .Columns("Ccode").Visible = False
                    .Columns("I/O").Visible = False
                    .Columns("Source").Visible = False
                    .Columns("DocDt").ColumnEdit = repodateedit
                    .Columns("DisptDt").ColumnEdit = repodateedit
                End With
            End If
        Catch exc As Exception
            Call CatchOperations(exc, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Rebinds the details grid to the outgoing transactions, one distinct row per combination of
    ''' the selected transaction-level columns. The binding and columns are cleared first so the
    ''' columns are regenerated from the new table.
    ''' </summary>
    Private Sub FillGridDetails(ByVal lddispdt As Date)
        Dim lccmd As String
        Dim lcErrStr As String
        Dim i As Integer

        Try
            grConCourierDetails.DataSource = Nothing
            grvwcourierDetails.Columns.Clear()
            moDataTable = Nothing

            lcErrStr = ""
            lccmd = ""
            lccmd = lccmd & " Select distinct tblinoutdocs.ntransaction as ""TranNo"","
            lccmd = lccmd & " tblinoutdocs.cbranchcode as ""Branch"","
            lccmd = lccmd & " tblinoutdocs.cCourierCode as ""Ccode"","
            lccmd = lccmd & " tblcourier.ccouriername as ""Courier"","
            lccmd = lccmd & " tblinoutdocs.cReference as ""Refno"","
            lccmd = lccmd & " tblinoutdocs.cInoutFlag as ""I/O"","
            lccmd = lccmd & " tblinoutdocs.nnumberofdocs as ""Qty"","
            lccmd = lccmd & " tblinoutdocs.cdocumentsource as ""Source"""
            lccmd = lccmd & " from tblinoutdocs tblinoutdocs,"
            lccmd = lccmd & " tblcourier tblcourier"
            lccmd = lccmd & " Where tblcourier.ccouriercode=tblinoutdocs.ccouriercode"
            lccmd = lccmd & " and tblinoutdocs.cInoutFlag='O'"
            ' The date filter is used only when mbentiredate is False. The date is written as a
            ' quoted string with a two-digit day, the current culture's abbreviated month name and
            ' a four-digit year. The database has to convert that string for the comparison.
            If mbentiredate = False Then
                lccmd = lccmd & " and to_date(tblinoutdocs.drecgivdate, 'dd/mm/yy')= '" & lddispdt.ToString("dd-MMM-yyyy") & "'"
            End If

            lccmd = lccmd & " order by tblinoutdocs.ntransaction"

            moDataTable = LD_DataTable(lccmd, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If moDataTable.Rows.Count > 0 Then
                grConCourierDetails.DataSource = moDataTable.DefaultView
                With grvwcourierDetails
                    .OptionsView.ColumnAutoWidth = True
                    .OptionsBehavior.Editable = False
                    .Columns("TranNo").Visible = True
                    .Columns("Ccode").Visible = False
                    .Columns("Branch").Width = 75
                    .Columns("Qty").Width = 50
                    .Columns("Courier").Width = 150
                End With
                gcdetails.Text = "Details Of Different Documents Couriered"
            End If

            ' Pads the grid with blank rows. With 3 data rows, i runs from 3 to 20, adding 18
            ' rows. With 21 or more rows, none are added. If LD_DataTable returned Nothing, the
            ' Rows access above throws first and CatchOperations handles it.
            For i = moDataTable.Rows.Count To 20
                grvwcourierDetails.AddNewRow()

                grvwcourierDetails.FocusedRowHandle = 0
            Next i
            ' Resets the flag, so the next call lists all dates unless the caller sets it to False
            ' again. An exception earlier in the method skips this reset.
            mbentiredate = True
        Catch exc As Exception
            Call CatchOperations(exc, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Shows every outgoing row for transaction number lcstr, joined to its client and courier
    ''' names. Single quotes in lcstr are doubled before it is placed inside the SQL literal. If the
    ''' query returns Nothing or no rows, the grid keeps whatever data source it had before.
    ''' </summary>
    Private Sub fillSelectedGrid(ByVal lcstr As String)
        Dim loTempDataTable As DataTable
        Dim lcErrStr As String
        Dim lccmd As String
        Try
            loTempDataTable = New DataTable

            loTempDataTable = Nothing
            lcErrStr = ""
            lccmd = ""
            lccmd = ""
            lccmd = lccmd & " Select 'U' as ""Flag"","
            lccmd = lccmd & " tblinoutdocs.ntransaction as ""TranNo"","
            lccmd = lccmd & " tblinoutdocs.nsubtransaction as ""SubtranNo"","
            lccmd = lccmd & " tblinoutdocs.nCommonClientNumber as ""ComClNo"","
            lccmd = lccmd & " tblclmast.cclientcode as ""ClientCode"","
            lccmd = lccmd & " tblclmast.cclientname as ""ClientName"","
            lccmd = lccmd & " tblinoutdocs.ddocumentdate as ""DocDt"","
            lccmd = lccmd & " tblinoutdocs.drecgivdate as ""DisptDt"","
            lccmd = lccmd & " tblinoutdocs.cbranchcode as ""Branch"","
            lccmd = lccmd & " tblinoutdocs.cRemarks as ""Remarks"","
            lccmd = lccmd & " tblinoutdocs.cOperator as ""Operator"","
            lccmd = lccmd & " tblinoutdocs.cCourierCode as ""Ccode"","
            lccmd = lccmd & " tblcourier.ccouriername as ""Courier"","
            lccmd = lccmd & " tblinoutdocs.cReference as ""Refno"","
            lccmd = lccmd & " tblinoutdocs.cInoutFlag as ""I/O"","
            lccmd = lccmd & " tblinoutdocs.nnumberofdocs as ""Qty"","
            lccmd = lccmd & " tblinoutdocs.cdocumentsource as ""Source"""
            lccmd = lccmd & " from tblinoutdocs tblinoutdocs,"
            lccmd = lccmd & " tblcourier tblcourier,"
            lccmd = lccmd & " tblclmast tblclmast"
            lccmd = lccmd & " Where tblinoutdocs.ntransaction='" & Replace(lcstr, "'", "''") & "'"
            lccmd = lccmd & " and tblcourier.ccouriercode=tblinoutdocs.ccouriercode"
            lccmd = lccmd & " and tblclmast.nCommonClientNumber=tblinoutdocs.nCommonClientNumber"
            lccmd = lccmd & " and tblinoutdocs.cInoutFlag='O'"

            loTempDataTable = LD_DataTable(lccmd, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If loTempDataTable Is Nothing Then Exit Sub
            If loTempDataTable.Rows.Count > 0 Then
                grConSelectedCourier.DataSource = loTempDataTable.DefaultView
                SetGridFeatures(grvwSelectedCourier)
                With grvwSelectedCourier
                    .OptionsView.ColumnAutoWidth = True
                    .OptionsBehavior.Editable = False
                End With
            End If
        Catch exc As Exception
            Call CatchOperations(exc, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the edit controls from the first outgoing row of transaction ntran. A nsubtran of 0
    ''' means no subtransaction filter, so the first row returned for that transaction is used. A
    ''' ntran of 0, or a query with no rows, leaves the controls unchanged.
    ''' </summary>
    Private Sub DisplayRecords(ByVal ntran As Integer, ByVal nsubtran As Integer)
        Dim lodt1 As DataTable

        Dim lccmd1 As String
        Dim lccmd2 As String

        Dim lcErrStr As String
        Try
            lodt1 = New DataTable
            lccmd1 = ""
            lccmd2 = ""
            lcErrStr = ""
            If ntran = 0 Then Exit Sub
            lccmd1 = ""
            lccmd1 = lccmd1 & " Select tblinoutdocs.ntransaction as ntransaction,"
            lccmd1 = lccmd1 & " tblinoutdocs.nsubtransaction as nsubtransaction,"
            lccmd1 = lccmd1 & " tblinoutdocs.nCommonClientNumber as nCommonClientNumber,"
            lccmd1 = lccmd1 & " tblinoutdocs.ddocumentdate as ddocumentdate,"
            lccmd1 = lccmd1 & " tblinoutdocs.drecgivdate as drecgivdate,"
            lccmd1 = lccmd1 & " tblinoutdocs.cbranchcode as cbranchcode,"
            lccmd1 = lccmd1 & " tblinoutdocs.cRemarks as cRemarks,"
            lccmd1 = lccmd1 & " tblinoutdocs.cOperator as cOperator,"
            lccmd1 = lccmd1 & " tblinoutdocs.cCourierCode as cCourierCode,"
            lccmd1 = lccmd1 & " tblinoutdocs.cReference as cReference,"
            lccmd1 = lccmd1 & " tblinoutdocs.cInoutFlag as cInoutFlag,"
            lccmd1 = lccmd1 & " tblinoutdocs.nnumberofdocs as nnumberofdocs,"
            lccmd1 = lccmd1 & " tblinoutdocs.cdocumentsource as cdocumentsource"
            lccmd1 = lccmd1 & " from tblinoutdocs tblinoutdocs"
            lccmd1 = lccmd1 & " Where tblinoutdocs.ntransaction = " & ntran

            If nsubtran <> 0 Then
                lccmd1 = lccmd1 & " and tblinoutdocs.nsubtransaction = " & nsubtran
            End If
            lccmd1 = lccmd1 & " and tblinoutdocs.cInoutFlag='O'"

            Dim lodt As DataTable = LD_DataTable(lccmd1, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If lodt Is Nothing Then Exit Sub
            If lodt.Rows.Count = 0 Then Exit Sub
            dtRecgivDate.DateTime = lodt(0)("drecgivdate")

            lccmd2 = ""
            lccmd2 = lccmd2 & " Select tblclmast.cclientcode AS cclientcode"
            lccmd2 = lccmd2 & " from tblclmast tblclmast"
            lccmd2 = lccmd2 & " where tblclmast.ncommonclientnumber='" & Replace(Trim(lodt(0)("ncommonclientnumber").ToString), "'", "''") & "'"


            ' The client-code lookup affects only whether the method goes on. A Nothing result
            ' stops it before the branch, operator and courier fields are filled.
            lodt1 = LD_DataTable(lccmd2, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

            If lodt1 Is Nothing Then Exit Sub

            ctxtBranch.Text = Trim(lodt(0)("cbranchcode").ToString)
            ' Sets the branch code first, then calls setbranchname. The label below is read from
            ' loRs1, loRs2 or loRs3, taking the first one that has rows.
            Call setbranchname()

            ' If any of the four tables is Nothing, the method exits here. Operator, courier,
            ' reference, flag, quantity and document type are then left with their previous
            ' values.
            If loRs Is Nothing Or loRs1 Is Nothing Or loRs2 Is Nothing Or loRs3 Is Nothing Then Exit Sub
            If loRs1.Rows.Count > 0 Or loRs2.Rows.Count > 0 Or loRs3.Rows.Count > 0 Then
                If loRs1.Rows.Count > 0 Then
                    lblBranchName.Text = loRs1.Rows(0)("cbranchname").ToString.Trim
                ElseIf loRs2.Rows.Count > 0 Then
                    lblBranchName.Text = loRs2.Rows(0)("cbranchname").ToString.Trim
                ElseIf loRs3.Rows.Count > 0 Then
                    lblBranchName.Text = loRs3.Rows(0)("cbranchname").ToString.Trim
                End If
            End If

            ctxtOperator.Text = Trim(lodt(0)("cOperator").ToString)

            lccmd2 = ""
            lccmd2 = lccmd2 & " Select tblcourier.ccouriercode as CODE,tblcourier.ccouriername as NAME"
            lccmd2 = lccmd2 & " from tblcourier tblcourier"
            lccmd2 = lccmd2 & " Where tblcourier.ccouriercode = '" & Replace(lodt(0)("cCourierCode").ToString.Trim, "'", "''") & "'"

            ' Looks the courier code up in tblcourier and sets both the lookup's EditValue (the
            ' code) and its display Text (the name). If no row is found, the lookup keeps its
            ' previous value.
            lodt1 = LD_DataTable(lccmd2, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If lodt1 Is Nothing = False Then
                If lodt1.Rows.Count > 0 Then
                    lecourieredit.EditValue = lodt1.Rows(0)("CODE").ToString
                    lecourieredit.Text = lodt1.Rows(0)("NAME").ToString
                End If
            End If

            ctxtrefcode.Text = Trim(lodt(0)("cReference").ToString)
            ' The query keeps only cInoutFlag 'O', so this always writes that flag into cmbIOFlag.
            cmbIOFlag.Text = Trim(lodt(0)("cInoutFlag").ToString)
            ntxtQuantity.Text = Trim(lodt(0)("nnumberofdocs").ToString)
            ' The document type is a fixed text, not read from the record.
            ctxtDocType.Text = "Account Opening Form"
        Catch exc As Exception
            Call CatchOperations(exc, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds grvwDate to the distinct dispatch dates of outgoing rows, newest first. Row 0, which
    ''' callers read through GetRowCellValue(0, "DispatchedDate"), therefore holds the latest date.
    ''' The columns are cleared first so they are rebuilt from the new table.
    ''' </summary>
    Private Sub FillDateGrid()
        Dim loTempDatatable As DataTable
        Dim lcErrStr As String
        Dim lccmd As String
        Dim i As Integer
        Try
            loTempDatatable = New DataTable
            grConDate.DataSource = Nothing
            grvwDate.Columns.Clear()
            loTempDatatable = Nothing
            lcErrStr = ""
            lccmd = " Select distinct to_date(tblinoutdocs.drecgivdate, 'dd/mm/yy') as ""DispatchedDate"""
            lccmd = lccmd & " from tblinoutdocs tblinoutdocs"
            lccmd = lccmd & " Where tblinoutdocs.cInoutFlag='O'"
            lccmd = lccmd & " order by to_date(tblinoutdocs.drecgivdate, 'dd/mm/yy') desc"

            loTempDatatable = LD_DataTable(lccmd, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If loTempDatatable.Rows.Count > 0 Then
                grConDate.DataSource = loTempDatatable.DefaultView
                With grvwDate
                    .OptionsView.ColumnAutoWidth = True
                    .OptionsBehavior.Editable = False
                End With
            End If

            ' Same padding as in FillGridDetails. The date grid ends with at least 21 rows,
            ' counting data rows and blank ones together.
            For i = loTempDatatable.Rows.Count To 20
                grvwDate.AddNewRow()
            Next i
        Catch exc As Exception
            Call CatchOperations(exc, Me)
        End Try
    End Sub

End Class

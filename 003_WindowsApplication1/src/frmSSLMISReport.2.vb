' Runs one of four fixed MIS reports over a date range and shows the result in a read-only grid
' grouped by Region, with a sum of "Total A/c" per group, which can then be exported to an Excel
' file. The toolbar items built in Load are routed by BarManager_ItemClick into private events
' that this same class handles: Refresh validates the criteria and queries, Excel exports, Exit
' confirms and closes. The handlers share the toolbar enable state, so Excel is only available
' after a report has produced rows. Option Compare Text makes every string comparison here ignore
' case, including item names and the report option text.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Public Class frmSSLMISReport
    Dim moLDToolBar As New LDToolBar, moLdconn As New LDconnection
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    Dim mCucat As String
    ''' <summary>
    ''' These events are raised and handled within this class through Handles Me; only frmRefresh,
    ''' frmExcel and frmExit are raised anywhere in the code shown.
    ''' </summary>
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmDelete()
    Private Event frmRefresh()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmSearch()
    Private Event frmExit()
    Private Event frmExcel()
    ''' <summary>
    ''' Stays False until the Exit confirmation is answered Yes, so FormClosing cancels every other
    ''' attempt to close the form.
    ''' </summary>
    Dim IsExiting As Boolean
    Dim mcfile As String = ""   'File Name

    ''' <summary>
    ''' An untyped property backed by a string field; frmExcel sets it to the exported file in the
    ''' local output folder, and pcTargetFile to the path picked in the save dialog.
    ''' </summary>
    Private Property pcSourceFile
        Get
            Return mcSourceFile
        End Get
        Set(ByVal Value)
            mcSourceFile = Value
        End Set
    End Property
    Private mcSourceFile As String

    Private Property pcTargetFile
        Get
            Return mcTargetFile
        End Get
        Set(ByVal Value)
            mcTargetFile = Value
        End Set
    End Property
    Private mcTargetFile As String

    Public Sub New()

        ' The wait form is shown before the controls are built and is switched off near the end of
        ' Load's Try block.
        WaitForm.Instance("Loading...", Me) = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub frmSSLMISReport_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If IsExiting = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmSSLMISReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With the close button disabled, the Exit toolbar item is the intended way out, and it
        ' sets IsExiting before closing.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Dim Arr_al As ArrayList
        Try
            Arr_al = New ArrayList
            With Arr_al
                ' The click handler and the enable loops identify these items by the names
                ' "Refresh", "Excel" and "Exit"; the & marks the access key in each caption.
                .Add("&Refresh$0")
                .Add("Ex&cel$1")
                .Add("E&xit$2")

            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, Arr_al)
            Dim b As Object
            For Each b In brMainMenu.Items
                'for excel button
                If b.name = "Excel" Then
                    b.enabled = False
                Else
                    b.enabled = True
                End If
                b.hint = b.name
            Next

            If moDataTable.Rows.Count > 0 Then
                FillGrid()
            End If

            ddpFromdate.Enabled = True
            ddpTodate.Enabled = True
            nchkEntireDate.Enabled = True
            leMISreportOption.Enabled = True

            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Unknown item names fall through silently; any exception raised by the event handlers is also
    ''' caught here.
    ''' </summary>
    Private Sub BarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub frmSSLMISReport_frmExit() Handles Me.frmExit
        ' Order matters: IsExiting is set before Close, otherwise FormClosing would cancel the
        ' close. The frmMenu items are re-enabled and the exit is audited against mnuRptSSLMIS
        ' only when the user answers Yes.
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuRptSSLMIS.Enabled = True
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuRptSSLMIS)
            End With
            Close()
        End If
    End Sub
    Private Sub FillGrid()
        grConSSLMISDet.DataSource = moDataTable.DefaultView
        grVwSSLMISDet.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' Fills the option list once, the first time the lookup's handle is created, from a four-row
    ''' union over Oracle's dual table. These option texts must match the Case labels in frmRefresh,
    ''' or no report query runs.
    ''' </summary>
    Private Sub leMISreportOption_HandleCreated(sender As Object, e As EventArgs) Handles leMISreportOption.HandleCreated
        Dim lcQuery As String = ""
        Dim lcErr_Msg As String = ""

        Try
            If leMISreportOption.Properties.DataSource Is Nothing Then
                lcQuery += "Select  'Account Activation' as ""Option"" from dual "
                lcQuery += " Union All Select 'Account Activation through FOS' as ""Option"" from dual "
                lcQuery += " Union All Select 'SIP Details' as ""Option"" from dual "
                lcQuery += " Union All Select 'Other MIS' as ""Option"" from dual "
                With leMISreportOption
                    .Properties.DataSource = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr_Msg).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = CType(1, DevExpress.XtraEditors.Controls.SearchMode)
                    .Properties.ShowDropDown = CType(0, DevExpress.XtraEditors.Controls.ShowDropDown)
                    ' Pressing Space closes the open popup.
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Option", 40, "Option Name"))
                    ' Display and value members are the same column, so the edit value and the
                    ' shown text are both the option name that frmRefresh reads.
                    .Properties.DisplayMember = "Option"
                    .Properties.ValueMember = "Option"
                    .Properties.TextEditStyle = CType(2, DevExpress.XtraEditors.Controls.TextEditStyles)
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub frmSSLMISReport_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape asks before clearing the date criteria and the grid; the chosen report option
            ' is left as it is. Afterwards the toolbar returns to its initial state: Refresh on,
            ' Excel off.
            If e.KeyCode = Keys.Escape Then
                Dim RetVal As String
                RetVal = CInt(XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " + Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question))
                If RetVal = vbYes Then
                    ' When the state actually changes, this fires nchkEntireDate_CheckedChanged,
                    ' which disables the date editors and blanks them.
                    nchkEntireDate.Checked = True
                    ddpFromdate.Text = ""
                    ddpTodate.Text = ""
                    grConSSLMISDet.DataSource = Nothing
                    Dim b As Object
                    For Each b In brMainMenu.Items
                        If b.name = "Excel" Then
                            b.enabled = False
                        Else
                            b.enabled = True
                        End If
                    Next
                ElseIf RetVal = vbNo Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Validates in order: an option must be chosen, both dates are needed unless Entire Date is
    ''' checked, From may not exceed To, and To may not exceed today. The dates are parsed by the
    ''' database with the dd/mm/yyyy format. For example, a From on the 15th and a To on the 10th of
    ''' the same month is rejected at the second query.
    ''' </summary>
    Private Sub frmSSLMISReport_frmRefresh() Handles Me.frmRefresh
        Dim dt As New DataTable
        Dim lcCommand As String = String.Empty
        Dim MyDs As New DataSet
        Dim [myClass] As New clsMISquery
        Dim Err_msg As String = ""

        Try
            If leMISreportOption.Text.Trim = "" Then
                XtraMessageBox.Show("Please Select MIS Report Option.", "ZENSATRO - " + Text)
                leMISreportOption.Focus()
                Exit Sub
            End If

            If nchkEntireDate.CheckState = CheckState.Unchecked Then
                If ddpFromdate.Text = "" Or ddpTodate.Text = "" Then
                    XtraMessageBox.Show("Please Enter the Date", "ZENSATRO - " + Text)
                    ddpFromdate.Focus()
                    Exit Sub
                End If
            End If

            ' With Entire Date checked both texts are blank, so both date comparisons are skipped.
            If ddpFromdate.Text <> "" Then
                lcCommand = ""
                ' Each single quote in the text is doubled so the typed value stays inside its SQL
                ' literal.
                lcCommand = lcCommand & "Select to_date('" & Replace(ddpFromdate.Text, "'", "''") & "','dd/mm/yyyy') as ""FROMDATE"" , to_date('" & Replace(ddpTodate.Text, "'", "''") & "' , 'dd/mm/yyyy') as ""TODATE""  from dual "

                dt = LD_DataTable(lcCommand, gcUserId, gcUserPass, gcDataString(0), Err_msg)
                If CDate(dt.Rows(0)("FROMDATE")) > CDate(dt.Rows(0)("TODATE")) Then
                    XtraMessageBox.Show("From date can not be greater than To date.", "ZENSATRO - " + Text)
                    ddpFromdate.Focus()
                    Exit Sub
                End If
            End If
            If ddpTodate.Text <> "" Then
                lcCommand = ""
                ' sysdate goes through trunc, which drops the time of day, so a To date equal to
                ' today passes.
                lcCommand = lcCommand & "Select trunc(sysdate) as ""SYSDATE"" , to_date('" & Replace(ddpTodate.Text, "'", "''") & "' , 'dd/mm/yyyy') as ""DATE""  from dual "

                dt = LD_DataTable(lcCommand, gcUserId, gcUserPass, gcDataString(0), Err_msg)

                If CDate(dt.Rows(0)("DATE")) > CDate(dt.Rows(0)("SYSDATE")) Then
                    XtraMessageBox.Show("To Date can not greater than today's date.", "ZENSATRO - " + Text)
                    ddpTodate.Focus()
                    Exit Sub
                End If
            End If

            Dim b As Object
            ' After a successful run Refresh stays disabled and Excel and Exit are enabled.
            ' Refresh comes back only through the no-data branch below or through the Escape
            ' reset.
            For Each b In brMainMenu.Items
                If b.name = "Refresh" Then
                    b.enabled = False
                Else
                    b.enabled = True
                End If
            Next

            ' Each query method receives the checkbox state and the raw date texts. If the text
            ' matches none of the cases, MyDs is still the empty DataSet created above, so
            ' Tables(0) throws and the exception goes to CatchOperations.
            Select Case leMISreportOption.Text.Trim()
                Case "Account Activation"
                    MyDs = [myClass].comrptAccActivation(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text)

                Case "Account Activation through FOS"
                    MyDs = [myClass].comrptAccActivFOS(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text)

                Case "SIP Details"
                    MyDs = [myClass].comrptSIPDetails(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text)

                Case "Other MIS"
                    MyDs = [myClass].comrptOtherMIS(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text)

            End Select

            ' With no rows, the Excel button goes back off and Refresh back on. The empty table is
            ' still bound below, so the grid shows the new columns with no data.
            If MyDs.Tables(0).Rows.Count = 0 Then
                Dim b1 As Object
                XtraMessageBox.Show(Me, "No data found for selection criteria.", "ZENSATRO - " + Text, MessageBoxButtons.OK)
                For Each b1 In brMainMenu.Items
                    If b1.name = "Excel" Then
                        b1.enabled = False
                    Else
                        b1.enabled = True
                    End If
                Next
            End If

            dt = MyDs.Tables(0)
            ' Unbinding and clearing the columns first means columns from a previously chosen
            ' option do not linger, and the grid generates columns from the new table.
            grConSSLMISDet.DataSource = Nothing

            grVwSSLMISDet.Columns.Clear()
            grConSSLMISDet.DataSource = dt


            ' Every column except NSELECT is made read-only.
            For chk As Integer = 0 To grVwSSLMISDet.Columns.Count - 1
                If grVwSSLMISDet.Columns(chk).FieldName <> "NSELECT" Then
                    grVwSSLMISDet.Columns(chk).OptionsColumn.ReadOnly = True
                End If
            Next

            ' Each report result needs a "Region" column; otherwise this line throws and the
            ' remaining grid setup is skipped.
            grVwSSLMISDet.Columns("Region").GroupIndex = 1
            grVwSSLMISDet.ExpandAllGroups()

            grVwSSLMISDet.OptionsView.ShowGroupedColumns = True

            'summary group wise
            Dim gfGridGroupSummary As New DevExpress.XtraGrid.GridGroupSummaryItem()
            ' Sums "Total A/c" within each Region group and formats it without decimals, so a
            ' total of 1234 appears as "1,234". Clearing the group summaries before adding this
            ' one stops repeated refreshes from stacking duplicate summaries.
            gfGridGroupSummary.FieldName = "Total A/c"
            gfGridGroupSummary.SummaryType = DevExpress.Data.SummaryItemType.Sum
            gfGridGroupSummary.DisplayFormat = "{0:n0}"
            gfGridGroupSummary.ShowInGroupColumnFooter = grVwSSLMISDet.Columns("Total A/c")
            grVwSSLMISDet.GroupSummary.Clear()
            grVwSSLMISDet.GroupSummary.Add(gfGridGroupSummary)
            grVwSSLMISDet.OptionsView.ShowFooter = True


            SetGridFeatures(grVwSSLMISDet)
            ' Column widths are fitted after grouping and summaries are set, so they account for
            ' the final layout.
            grVwSSLMISDet.BestFitColumns()

        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub

    Private Sub frmSSLMISReport_frmExcel() Handles Me.frmExcel
        Dim fileName As String
        Dim ex As Exception
        Dim b As Object
        ' Excel is disabled before the export is attempted, so each successful refresh allows one
        ' export.
        For Each b In brMainMenu.Items
            If b.name = "Excel" Then
                b.enabled = False
            Else
                b.enabled = True
            End If
        Next
        ' The name carries a timestamp down to the second, such as SSLMISReport_ followed by
        ' twelve digits and .xlsx. Two exports within the same second would get the same name.
        fileName = "SSLMISReport_" & Now.ToString("ddMMyyHHmmss") & ".xlsx"
        Try
            ' The grid is written to the local output folder first. The save dialog then only
            ' decides whether a copy is made elsewhere; cancelling it leaves the local file in
            ' place.
            grVwSSLMISDet.ExportToXlsx(gcLocalOutPutFolder & "\" & fileName)
            XtraMessageBox.Show("File Export Sucessfully", Me.Text)
            With frmMenu
                .Cmdlg.Title = "Export Details"
                .Cmdlg.InitialDirectory = gcLocalOutPutFolder
                .Cmdlg.FileName = fileName
                .Cmdlg.CheckFileExists = False
                .Cmdlg.CheckPathExists = True
                If .Cmdlg.ShowDialog() <> DialogResult.OK Then
                    Exit Sub
                End If
            End With
            If frmMenu.Cmdlg.FileName = "" Then
                Exit Sub
            Else
                mcfile = frmMenu.Cmdlg.SafeFileName
                pcSourceFile = gcLocalOutPutFolder + "\" + fileName
                pcTargetFile = frmMenu.Cmdlg.FileName

                ' Comparing the paths in upper case skips the copy when the user picks the
                ' exported file itself, whatever the letter case of the path.
                If UCase(pcSourceFile) <> UCase(pcTargetFile) Then
                    FileCopy(pcSourceFile, pcTargetFile)
                End If

            End If
        Catch ex
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub nchkEntireDate_CheckedChanged(sender As Object, e As EventArgs) Handles nchkEntireDate.CheckedChanged
        ' Checking the box clears and locks both dates, so the report runs over the entire date
        ' range. Unchecking it unlocks them and fills both with today, which passes both date
        ' checks in frmRefresh.
        If nchkEntireDate.CheckState = CheckState.Checked Then
            ddpFromdate.Enabled = False
            ddpTodate.Enabled = False

            ddpFromdate.Text = ""
            ddpTodate.Text = ""
        Else
            ddpFromdate.Enabled = True
            ddpTodate.Enabled = True

            ddpFromdate.DateTime = Today
            ddpTodate.DateTime = Today
        End If
    End Sub
End Class

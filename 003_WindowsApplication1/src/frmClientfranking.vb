' Loads client franking rows for a date range or for all dates, lets the user edit send, received
' and agreement dates in a grid, writes the dated rows to a comma-separated temp file, and hands
' that file to a service operation before reloading. Toolbar clicks reach brMainMenu_ItemClick,
' which raises private events handled by RefreshForm, ProcessYes, ProcessSearch, Cleardata and
' ExitForm. RefreshForm fills dtClientfranking and sets strFindArgument; only then do the grid
' handlers act. FindCustomer uses giSelectedIndex to decide whether to offer copying a date down
' the grid. The form can only close through ExitForm, which sets bClose.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Text
Imports LdSchil
''' <summary>
''' Menu, at the end of the class, is the IMenuDetails member and returns
''' frmMenu.mnuReceiveFranking.
''' </summary>
Public Class frmClientfranking : Implements IMenuDetails
    ''' <summary>
    ''' Replaced with a new instance in Load and set to Nothing in ExitForm.
    ''' </summary>
    Dim tlBar As LDToolBar = New LDToolBar
    ''' <summary>
    ''' Filled by RefreshForm and bound through its DefaultView, so grid edits land in these rows;
    ''' ProcessYes reads the edited rows from here.
    ''' </summary>
    Private dtClientfranking As New DataTable
    Dim strPrintText As String
    ''' <summary>
    ''' Set False in Load and True whenever focus leaves a grid column after data is loaded.
    ''' </summary>
    Private gbClosing As Boolean

    Dim oLDFun As LDcommonFunctions = New LDcommonFunctions

    ''' <summary>
    ''' FormClosing cancels every close while this is False; only a confirmed ExitForm sets it True.
    ''' </summary>
    Private bClose As Boolean
    ''' <summary>
    ''' Stays unset until RefreshForm binds data and sets it to "Search"; an unset string compares
    ''' equal to "" in VB, so the grid handlers ignore events before the first load.
    ''' </summary>
    Private strFindArgument As String
    ''' <summary>
    ''' Tracks whether ProcessSearch last forced the find panel to stay visible, so the next call
    ''' flips it.
    ''' </summary>
    Private blnFindPanel As Boolean = False
    ''' <summary>
    ''' True only while ProcessYes reloads after a submit, so RefreshForm skips its "No records
    ''' found" message.
    ''' </summary>
    Private blnClosing As Boolean = False
    ''' <summary>
    ''' Date that FindCustomer copies down the DSENDDATE or DRECEIVEDDATE column.
    ''' </summary>
    Private dtSendDate As DateTime
    ''' <summary>
    ''' Holds the DAGREMENTDATE value that FindCustomer copies down that column.
    ''' </summary>
    Private dRecdDate As DateTime

    ''' <summary>
    ''' Data source row index where FindCustomer last prompted; while above zero FindCustomer
    ''' returns without asking again. ProcessNO, a client code click (company "1") and
    ''' FocusedColumnChanged reset it to 0.
    ''' </summary>
    Dim giSelectedIndex As Integer

    ''' <summary>
    ''' Raised from brMainMenu_ItemClick and from ProcessYes; each one handled here runs through a
    ''' Handles clause on a private method.
    ''' </summary>
    Private Event Save_Click()
    Private Event New_Click()
    Private Event Browse_Click()
    Private Event Search_Click()
    Private Event Print_Click()
    Private Event Find_Click()
    Private Event Clear_Click()
    Private Event Exit_Click()

    ''' <summary>
    ''' Builds the query text that RefreshForm sends to CCMService.LD_SELECT.
    ''' </summary>
    Dim oMasMasterother As TORVEDOR.clsMasterother = New TORVEDOR.clsMasterother
    ''Shortcut keys on keyboards
    Private Sub frmClientfranking_KeyDown(ByVal sender As Object,
ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape offers to reset the form through ProcessNO.
            If (e.KeyCode = Keys.Escape) Then
                ProcessNO()
            End If
        Catch ex As Exception
            Call ShowError(ex, Me)
        End Try
    End Sub
    Public Sub New()
        ' The wait form is raised before the designer builds the controls and is lowered at the
        ' end of a successful Load.
        WaitForm.Instance(, Me) = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Private Sub frmClientfranking_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        GC.Collect()
        Dim arrBarPermission As ArrayList = New ArrayList
        Dim arrBarImages As ArrayList = New ArrayList
        Me.Top = 0
        Me.Left = 0
        ' Company "1" gets the narrow layout with columns 3 to 5 hidden; any other value widens
        ' the form and shows columns 3 and 4. Column 5 is hidden either way.
        If gc_Company = "1" Then
            Me.Text = "Client Franking"
            Me.Width = 500
            With grvwClientFranking
                .Columns(3).Visible = False
                .Columns(4).Visible = False
                .Columns(5).Visible = False
            End With
        Else
            Me.Text = "Northgate - Client Franking"
            Me.Width = 682
            With grvwClientFranking
                .Columns(3).Visible = True
                .Columns(4).Visible = True
                .Columns(5).Visible = False
            End With
        End If
        Try
            tlBar = New LDToolBar
            With arrBarPermission
                ' Permission names handed to LD_ToolBar, which builds the bar items from them.
                Dim intSno As Integer = .Add("NEW")
                Dim intUpdate As Integer = .Add("FIND")
                .Add("EDIT")
                Dim intPrint As Integer = .Add("PRINT")
                Dim intExit As Integer = .Add("EXIT")
            End With
            tlBar = New LDToolBar
            tlBar.LD_ToolBar(Me, Me.brMainMenu, Me.BarMainMenu, arrBarPermission)
            For Each brButton In Me.brMainMenu.Items
                ' Option Compare Text makes these Tag and Name comparisons ignore case; every item
                ' except the one tagged "Add" starts enabled, and each caption is copied from its
                ' Tag.
                If brButton.Tag = "Add" Then
                    brButton.Enabled = False
                Else
                    brButton.Enabled = True
                End If
                brButton.Caption = brButton.Tag
            Next
            gbClosing = False
            Me.grvwClientFranking.ColumnPanelRowHeight = 30
            ' Checked means all dates are searched, so both pickers start disabled and default to
            ' today.
            Me.nchkEntireDate.CheckState = CheckState.Checked
            Me.ddpFormEntryDate.Enabled = False
            Me.ddpFormEntryDateTo.Enabled = False
            Me.ddpFormEntryDate.Text = Today
            Me.ddpFormEntryDateTo.Text = Today
            WaitForm.Instance() = False
        Catch ex As Exception
            Call ShowError(ex, Me)
        End Try
    End Sub
    Private Sub ExitForm() Handles Me.Exit_Click
        GC.Collect()
        ' On Yes the menu items locked while this screen is open are re-enabled, bClose lets
        ' FormClosing pass, and the grid and form are disposed before Close.
        If XtraMessageBox.Show("Do you want to close this screen?", "CCM -" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            bClose = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuSendFranking.Enabled = True
                .mnuReceiveFranking.Enabled = True
            End With
            oLDFun = Nothing
            tlBar = Nothing
            Me.grvwClientFranking.Dispose()
            GC.Collect()
            GC.SuppressFinalize(Me)
            Me.Dispose(True)
            Me.Close()
        End If
    End Sub
    Private Sub RefreshForm() Handles Me.Search_Click
        Try
            For Each brButton In Me.brMainMenu.Items
                ' While results are being loaded the item tagged EDIT is disabled and all others
                ' are enabled.
                If brButton.Tag = "EDIT" Then
                    brButton.Enabled = False
                Else
                    brButton.Enabled = True
                End If
            Next
            ' The range is checked before the wait form is shown, so the early exit leaves no wait
            ' form up.
            If ddpFormEntryDate.DateTime > ddpFormEntryDateTo.DateTime Then
                Dim result As DialogResult = XtraMessageBox.Show("Send Date From should not be greater than To date", "CCM -" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                WaitForm.Instance(, Me) = True
            End If
            Dim strSQLString As String = ""
            Dim strSQLcondition As String = ""
            ' Mode 1 filters by the picked range, mode 2 covers all dates; both dates are passed
            ' in either mode.
            If Me.nchkEntireDate.CheckState = CheckState.Unchecked Then
                strSQLString = oMasMasterother.getClientfranking(gc_GroupNumber, 1, gc_Company, ddpFormEntryDate.Text, ddpFormEntryDateTo.Text, M_LoginName(16), gc_UserPwd)
            Else
                strSQLString = oMasMasterother.getClientfranking(gc_GroupNumber, 2, gc_Company, ddpFormEntryDate.Text, ddpFormEntryDateTo.Text, M_LoginName(16), gc_UserPwd)
            End If

            dtClientfranking = CCMService.LD_SELECT(strSQLString, gc_Modulecode, gc_UserId, gc_ConnectionInfo(0), strSQLcondition, gc_UserPwd)
            ' On an empty result the filters stay enabled so the user can change them and search
            ' again.
            If dtClientfranking.Rows.Count = 0 Then
                WaitForm.Instance() = False
                If blnClosing = False Then
                    Dim arr As DialogResult = XtraMessageBox.Show("No records found", "CCM -" & Me.Text)

                End If

                For Each brButton In Me.brMainMenu.Items
                    If brButton.Tag = "Add" Then
                        brButton.Enabled = False
                    Else
                        brButton.Enabled = True
                    End If
                Next
                Exit Sub
            Else
                ' Once rows are loaded the filters are locked; only ProcessNO unlocks them.
                Me.nchkEntireDate.Enabled = False
                Me.grpDateDetails.Enabled = False
                If Not dtClientfranking Is Nothing Then
                    If dtClientfranking.Rows.Count > 0 Then
                        ' Setting strFindArgument here arms the RowCellClick, FocusedColumnChanged
                        ' and CellValueChanged handlers.
                        Me.gcConClientFranking.DataSource = dtClientfranking.DefaultView
                        LdGridview(grvwClientFranking)
                        grvwClientFranking.ShowFindPanel()
                        strFindArgument = "Search"
                        With grvwClientFranking
                            ' Visibility is applied again after binding; for companies other than
                            ' "1" columns 3 and 4 become editable and column 2 read-only.
                            If gc_Company = "1" Then
                                .Columns(3).Visible = False
                                .Columns(4).Visible = False
                                .Columns(5).Visible = False
                            Else
                                .Columns(3).Visible = True
                                .Columns(4).Visible = True
                                .Columns(2).OptionsColumn.AllowEdit = False
                                .Columns(3).OptionsColumn.AllowEdit = True
                                .Columns(4).OptionsColumn.AllowEdit = True
                                .Columns(5).Visible = False
                            End If
                        End With
                    End If
                End If
            End If

            WaitForm.Instance() = False
        Catch ex As Exception
            WaitForm.Instance() = False
            Call ShowError(ex, Me)
        End Try
    End Sub
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Dispatch is by item Name: "Add" raises Save_Click (ProcessYes), "Edit" Search_Click
            ' (RefreshForm), "mnuPrint" Find_Click (ProcessSearch), "mnuExport" Clear_Click
            ' (Cleardata) and "Find" Exit_Click (ExitForm).
            Select Case e.Item.Name
                Case "Add"
                    RaiseEvent Save_Click()
                Case "Edit"
                    RaiseEvent Search_Click()
                Case "mnuPrint"
                    RaiseEvent Find_Click()
                Case "mnuExport"
                    RaiseEvent Clear_Click()
                Case "Find"
                    RaiseEvent Exit_Click()

            End Select
        Catch ex As Exception
            Call ShowError(ex, Me)
        End Try
    End Sub

    Private Sub frmClientfranking_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close, including the title bar button, is cancelled unless ExitForm has confirmed
        ' and set bClose.
        If bClose = False Then
            e.Cancel = True
        End If
    End Sub
    Private Sub ProcessNO()
        ' On Yes the dates return to gd_SystemDate, the filter group unlocks, the grid is unbound
        ' and the fill-down index is reset; the pickers stay disabled until the check box is
        ' toggled.
        If XtraMessageBox.Show("Do you want to clear the details?", "CCM -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            For Each brButton In Me.brMainMenu.Items
                If brButton.Tag = "Add" Then
                    brButton.Enabled = False
                Else
                    brButton.Enabled = True
                End If
            Next
            giSelectedIndex = 0
            Me.grpDateDetails.Enabled = True
            Me.ddpFormEntryDate.Text = gd_SystemDate
            Me.ddpFormEntryDateTo.Text = gd_SystemDate
            Me.nchkEntireDate.Enabled = True
            Me.ddpFormEntryDate.Enabled = False
            Me.ddpFormEntryDateTo.Enabled = False
            Me.gcConClientFranking.DataSource = Nothing
            Me.grvwClientFranking.HideFindPanel()
            strPrintText = ""
        End If
    End Sub
    Private Sub nchkEntireDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nchkEntireDate.CheckedChanged
        ' Unchecking "entire date" enables both pickers so a range can be used.
        If nchkEntireDate.Checked = False Then
            Me.ddpFormEntryDate.Enabled = True
            Me.ddpFormEntryDateTo.Enabled = True
        Else
            Me.ddpFormEntryDate.Enabled = False
            Me.ddpFormEntryDateTo.Enabled = False
        End If
    End Sub

    Private Sub ProcessYes() Handles Me.Save_Click
        ' RowCount is zero before any load and after ProcessNO unbinds the grid.
        If grvwClientFranking.RowCount = 0 Then
            XtraMessageBox.Show("Error : There is no data in the input grid fill in atleast One Row" & Chr(13) & _
                                "And then Generate the Data", "CCM -" & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim tmpFilename As String
        tmpFilename = "ClientFranking"
        Dim rcdno As Integer = 0
        ' The temp file is opened with append False, so every run overwrites the previous
        ' ClientFranking file.
        Dim writer As StreamWriter = New StreamWriter(g_sAppPath & "\Temp\" & tmpFilename, False, Encoding.Default)
        Try
            ' Commits pending grid edits in the table before the rows are read.
            dtClientfranking.AcceptChanges()
            Dim LineToWrite As String = ""
            ' Company "1" exports rows with a send date as code,name,send date,common number, each
            ' field followed by a comma; for example code " A1 ", name "Smith", number 7 gives
            ' "A1,Smith,<short date>,7,".
            If gc_Company = "1" Then
                For i As Integer = 0 To dtClientfranking.Rows.Count - 1
                    If Not IsDBNull(dtClientfranking.Rows(i)("DSENDDATE")) Then
                        rcdno = rcdno + 1
                        LineToWrite = LineToWrite + dtClientfranking.Rows(i)("CCLIENTCODE").ToString.Trim + ","
                        LineToWrite = LineToWrite + dtClientfranking.Rows(i)("CCLIENTNAME").ToString.Trim + ","
                        If dtClientfranking.Rows(i)("DSENDDATE").ToString.Trim = "" Then
                            LineToWrite = LineToWrite + ","
                        Else
                            ' FormatDateTime with ShortDate follows the current culture's short
                            ' date pattern.
                            LineToWrite = LineToWrite + FormatDateTime(dtClientfranking.Rows(i)("DSENDDATE"), DateFormat.ShortDate) + ","
                        End If
                        LineToWrite = LineToWrite + dtClientfranking.Rows(i)("NCOMMONCLIENTNUMBER").ToString.Trim + ","
                        writer.WriteLine(LineToWrite)
                        LineToWrite = ""
                    End If
                Next
                ' The file always ends with a "0ZERO" line, even when no row qualified.
                LineToWrite = "0ZERO"
                writer.WriteLine(LineToWrite)
                writer.Close()
            Else
                For i As Integer = 0 To dtClientfranking.Rows.Count - 1
                    ' Other companies export rows with a received date as code,name,send
                    ' date,received date,agreement date,common number.
                    If Not IsDBNull(dtClientfranking.Rows(i)("DRECEIVEDDATE")) Then
                        rcdno = rcdno + 1
                        LineToWrite = ""
                        LineToWrite = LineToWrite + dtClientfranking.Rows(i)("CCLIENTCODE").ToString.Trim + ","
                        LineToWrite = LineToWrite + dtClientfranking.Rows(i)("CCLIENTNAME").ToString.Trim + ","
                        ' The send date is written in its default string form, not through
                        ' FormatDateTime, and as an empty field when null.
                        LineToWrite = LineToWrite & (IIf(IsDBNull(dtClientfranking.Rows(i)("DSENDDATE")), "", dtClientfranking.Rows(i)("DSENDDATE")) & ",")
                        If dtClientfranking.Rows(i)("DRECEIVEDDATE").ToString.Trim = "" Then
                            LineToWrite = LineToWrite + ","
                        Else
                            LineToWrite = LineToWrite + FormatDateTime(dtClientfranking.Rows(i)("DRECEIVEDDATE"), DateFormat.ShortDate) + ","
                        End If
                        ' A null agreement date gives an empty string from ToString, so it is
                        ' written as an empty field.
                        If dtClientfranking.Rows(i)("DAGREMENTDATE").ToString.Trim = "" Then
                            LineToWrite = LineToWrite + ","
                        Else
                            LineToWrite = LineToWrite + FormatDateTime(dtClientfranking.Rows(i)("DAGREMENTDATE"), DateFormat.ShortDate) + ","
                        End If
                        LineToWrite = LineToWrite + dtClientfranking.Rows(i)("NCOMMONCLIENTNUMBER").ToString.Trim + ","
                        writer.WriteLine(LineToWrite)
                        LineToWrite = ""
                    End If
                Next
                LineToWrite = "0ZERO"
                writer.WriteLine(LineToWrite)
                writer.Close()
            End If

            ' No qualifying dated rows means nothing is submitted; the file holds only the end
            ' marker.
            If rcdno = 0 Then
                Dim result As DialogResult = XtraMessageBox.Show("Please send the Franking to excel", "CCM -" & Me.Text)
                Exit Sub
            End If

            ' The dialog result is held as a String and compared with MsgBoxResult values; they
            ' match numerically (Yes 6, No 7, Cancel 2).
            Dim intResult As String = XtraMessageBox.Show("Do you want to update the Date format", "CCM -" & Me.Text, MessageBoxButtons.YesNoCancel)
            If intResult = MsgBoxResult.Yes Then

                ' A False result from FileCopy stops the submit and leaves the grid as it is.
                If Not FileCopy(g_sAppPath, "\Temp\" & tmpFilename) Then
                    Exit Sub
                End If

                Dim arr As New ArrayList
                Dim strresult As String
                With arr
                    ' Key=value parameters for the service call; FILENAME carries the bare name,
                    ' without the Temp path.
                    Dim intTry As Integer = .Add("try")
                    ' The group number is the one used for the search.
                    Dim intGroup As Integer = .Add("GROUPNO=" & gc_GroupNumber)
                    .Add("COMPCODE=" & gc_Modulecode)
                    Dim intFile As Integer = .Add("FILENAME=" & tmpFilename)
                    Dim intConnection As Integer = .Add("DBCONNECTIONNAME=" & gc_DBConnectionName)
                End With

                ' The service operation name is chosen by company, matching the two file layouts
                ' written above.
                If gc_Company = "1" Then
                    strresult = CCMService.GetDotnet("ClientFrankingDoc", arr, gc_Modulecode, gc_UserId, gc_ConnectionInfo(0), 1)
                Else
                    strresult = CCMService.GetDotnet("ClientFrankingFRC", arr, gc_Modulecode, gc_UserId, gc_ConnectionInfo(0), 1)
                End If
                arr.Clear()
                ' The first two characters are a status code, and "89" counts as success; the rest
                ' is the message shown. A result shorter than two characters makes Substring throw
                ' into the Catch below.
                If strresult.Substring(0, 2) <> "89" Then
                    XtraMessageBox.Show(strresult.Substring(2), "CCM -" & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Dim arrdelete As DialogResult = XtraMessageBox.Show(strresult.Substring(2), "CCM -" & Me.Text, MessageBoxButtons.OK)
                End If
                ' Reloads with the locked filter values, silencing "No records found", then checks
                ' the entire-date box for the next search.
                blnClosing = True
                RaiseEvent Search_Click()
                blnClosing = False
                nchkEntireDate.CheckState = CheckState.Checked

            ElseIf intResult = MsgBoxResult.No Then
                ' No keeps the written file and the grid untouched.
                Exit Sub
            ElseIf intResult = MsgBoxResult.Cancel Then
                ' Cancel reloads without submitting, and an empty result still shows its message.
                RaiseEvent Search_Click()
                nchkEntireDate.CheckState = CheckState.Checked
            End If
        Catch ex As Exception
            ' Closing an already closed StreamWriter is harmless, so this covers failures both
            ' before and after the Close calls above.
            writer.Close()
            Call ShowError(ex, Me)
        End Try
    End Sub

    Private Sub ProcessSearch() Handles Me.Find_Click
        If grvwClientFranking.RowCount = 0 Then
            Dim result As DialogResult = XtraMessageBox.Show("Error : There is no data in the input grid fill in atleast One Row" & Chr(13) & _
                                                         "And then Generate the Data", "CCM -" & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Each call flips whether the find panel stays visible, and ShowEditor opens the focused
        ' cell's editor.
        If blnFindPanel = False Then
            grvwClientFranking.OptionsFind.AlwaysVisible = True
            grvwClientFranking.ShowEditor()
            blnFindPanel = True
        Else
            grvwClientFranking.OptionsFind.AlwaysVisible = False
            grvwClientFranking.ShowEditor()
            blnFindPanel = False
        End If
    End Sub

    Private Sub Cleardata() Handles Me.Clear_Click
        ' Clearing only proceeds when the grid has been bound by RefreshForm.
        If gcConClientFranking.DataSource Is Nothing Then

            XtraMessageBox.Show("No data to clear", "CCM -" & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        Try

            LdGridviewClearData(grvwClientFranking, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            Call ShowError(ex, Me)
        End Try
        Return
    End Sub
    Private Sub grvwClientFranking_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwClientFranking.RowCellClick
        ' Clicks before the first successful load are ignored.
        If strFindArgument = "" Then
            Exit Sub
        End If
        Dim strFocuesIndex As String = grvwClientFranking.GetFocusedDataSourceRowIndex
        ' Clicking a non-empty client code cell stamps the system date, formatted dd/MM/yyyy, into
        ' that row's date columns for the current company layout before FindCustomer runs.
        If e.Column.FieldName = "CCLIENTCODE" Then
            If grvwClientFranking.GetRowCellValue(grvwClientFranking.FocusedRowHandle, "CCLIENTCODE").ToString <> "" Then
                If gc_Company = "1" Then
                    grvwClientFranking.SetRowCellValue(grvwClientFranking.FocusedRowHandle, "DSENDDATE", Format(gd_SystemDate, "dd/MM/yyyy"))
                Else
                    grvwClientFranking.SetRowCellValue(grvwClientFranking.FocusedRowHandle, "DRECEIVEDDATE", Format(gd_SystemDate, "dd/MM/yyyy"))
                    grvwClientFranking.SetRowCellValue(grvwClientFranking.FocusedRowHandle, "DAGREMENTDATE", Format(gd_SystemDate, "dd/MM/yyyy"))
                End If
            End If
        End If
        ' Passes the clicked column and focused row handle, so a CCLIENTCODE click can offer to
        ' copy the stamped date down.
        FindCustomer(e.Column.FieldName, grvwClientFranking.FocusedRowHandle)
    End Sub

    Private Sub frmClientfranking_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' When this form is maximized, frmMenu's logo and motto controls are sent to the back of
        ' its z-order.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu

            End With

        End If
    End Sub

    Private Sub grvwClientFranking_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwClientFranking.CellValueChanged
        If strFindArgument = "" Then

        Else
            If e.Column.FieldName = "CCLIENTCODE" Then
                Exit Sub
            Else

            End If
        End If
    End Sub

    Private Sub grvwClientFranking_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwClientFranking.FocusedColumnChanged
        If strFindArgument = "" Then

        Else
            ' Leaving DSENDDATE or DAGREMENTDATE reads the value from the row above the focused
            ' one, while leaving DRECEIVEDDATE reads the focused row itself.
            If e.PrevFocusedColumn.FieldName = "DSENDDATE" Or e.PrevFocusedColumn.FieldName = "DAGREMENTDATE" Then
                FindCustomer(e.PrevFocusedColumn.FieldName, grvwClientFranking.FocusedRowHandle - 1)
            ElseIf e.PrevFocusedColumn.FieldName = "DRECEIVEDDATE" Then
                FindCustomer(e.PrevFocusedColumn.FieldName, grvwClientFranking.FocusedRowHandle)
            End If
            ' The index is cleared right after FindCustomer, so leaving a date column again can
            ' prompt again.
            gbClosing = True
            giSelectedIndex = 0
        End If
    End Sub
    Private Sub FindCustomer(ByVal FieldName As String, ByVal hdItem As Integer)

        ' Company "1" only works with DSENDDATE, and stops when the row above the focused one has
        ' no send date.
        If gc_Company = "1" Then
            If IsDBNull(grvwClientFranking.GetRowCellValue(grvwClientFranking.FocusedRowHandle - 1, "DSENDDATE")) Then
                Exit Sub
            Else
                If FieldName = "DSENDDATE" Then dtSendDate = grvwClientFranking.GetRowCellValue(hdItem, "DSENDDATE")
            End If
            If FieldName = "CCLIENTCODE" Then
                giSelectedIndex = 0
                dtSendDate = grvwClientFranking.GetRowCellValue(hdItem, "DSENDDATE")
            End If
            If gbClosing = False Then
                ' A positive giSelectedIndex means a prompt already ran from a later row, so no
                ' second prompt; for example after Yes on row 3, further calls exit until the
                ' index is reset.
                If giSelectedIndex > 0 Then Exit Sub
            End If
            If giSelectedIndex > 0 Then
                Exit Sub
            End If
            Dim strMsg1 As String
            strMsg1 = XtraMessageBox.Show("Fill Details of all the Clients or Fill Details of Remaining Clients (Yes / No / Cancel)", "CCM -" & Me.Text, MessageBoxButtons.YesNoCancel)
            FieldName = ""
            ' 6 is the Yes result; it copies dtSendDate into DSENDDATE from the focused data
            ' source row to the last row, for example rows 3 to 9 of 10.
            If strMsg1 = 6 Then
                giSelectedIndex = grvwClientFranking.GetFocusedDataSourceRowIndex
                For Iterk As Integer = giSelectedIndex To grvwClientFranking.RowCount - 1
                    grvwClientFranking.SetRowCellValue(Iterk, "DSENDDATE", Format(dtSendDate, "dd/MM/yyyy"))
                Next
            Else
                ' No or Cancel only records and selects the focused row, so a positive index
                ' suppresses further prompts.
                giSelectedIndex = grvwClientFranking.GetFocusedDataSourceRowIndex
                grvwClientFranking.SelectRow(giSelectedIndex)
            End If
        Else
            ' Other companies stop when the focused row has no received date; DAGREMENTDATE loads
            ' both dates, DRECEIVEDDATE only the received one.
            If IsDBNull(grvwClientFranking.GetRowCellValue(grvwClientFranking.FocusedRowHandle, "DRECEIVEDDATE")) Then
                Exit Sub
            Else
                If FieldName = "DRECEIVEDDATE" Then
                    dtSendDate = grvwClientFranking.GetRowCellValue(hdItem, "DRECEIVEDDATE")
                ElseIf FieldName = "DAGREMENTDATE" Then
                    dtSendDate = grvwClientFranking.GetRowCellValue(hdItem, "DRECEIVEDDATE")
                    dRecdDate = grvwClientFranking.GetRowCellValue(hdItem, "DAGREMENTDATE")
                End If
            End If
            If gbClosing = False Then
                If giSelectedIndex > 0 Then Exit Sub
            End If
            If giSelectedIndex > 0 Then
                Exit Sub
            End If
            Dim strMsg1 As String
            strMsg1 = XtraMessageBox.Show("Fill Details of all the Clients or Fill Details of Remaining Clients (Yes / No / Cancel)", "CCM -" & Me.Text, MessageBoxButtons.YesNoCancel)
            ' On Yes only the column named by FieldName is filled down, so a call from a
            ' CCLIENTCODE click changes no rows.
            If strMsg1 = 6 Then
                giSelectedIndex = grvwClientFranking.GetFocusedDataSourceRowIndex
                For Iterk As Integer = giSelectedIndex To grvwClientFranking.RowCount - 1
                    If FieldName = "DRECEIVEDDATE" Then
                        grvwClientFranking.SetRowCellValue(Iterk, "DRECEIVEDDATE", Format(dtSendDate, "dd/MM/yyyy"))
                    ElseIf FieldName = "DAGREMENTDATE" Then
                        grvwClientFranking.SetRowCellValue(Iterk, "DAGREMENTDATE", Format(dRecdDate, "dd/MM/yyyy"))
                    End If
                Next
            Else
                giSelectedIndex = grvwClientFranking.GetFocusedDataSourceRowIndex
                grvwClientFranking.SelectRow(giSelectedIndex)
            End If
        End If

    End Sub

    ''handling the short cut key F1 to open the help topic of the focused control
    Private Sub frmDocument_Proof_KeyDown(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.KeyEventArgs) Handles nchkEntireDate.KeyDown
        Try
            ' F1 opens the compiled help file at a topic picked by company and by the sender's
            ' Tag; this handler is attached only to nchkEntireDate.KeyDown.
            If e.KeyCode = Keys.F1 Then
                If gc_Company = "1" Then
                    Select Case sender.Tag
                        Case "nchkEntireDate"
                            Help.ShowHelp(Me, Application.StartupPath & "\Help\CCM.chm", HelpNavigator.TopicId, "2120")
                        Case "ddpFormEntryDate"
                            Help.ShowHelp(Me, Application.StartupPath & "\Help\CCM.chm", HelpNavigator.TopicId, "2122")
                        Case "ddpFormEntryDateTo"
                            Help.ShowHelp(Me, Application.StartupPath & "\Help\CCM.chm", HelpNavigator.TopicId, "2120")
                    End Select
                Else
                    Select Case sender.Tag
                        Case "nchkEntireDate"
                            Help.ShowHelp(Me, Application.StartupPath & "\Help\CCM.chm", HelpNavigator.TopicId, "2144")
                        Case "ddpFormEntryDate"
                            Help.ShowHelp(Me, Application.StartupPath & "\Help\CCM.chm", HelpNavigator.TopicId, "2122")
                        Case "ddpFormEntryDateTo"
                            Help.ShowHelp(Me, Application.StartupPath & "\Help\CCM.chm", HelpNavigator.TopicId, "2120")
                    End Select
                End If
            End If

        Catch ex As Exception
            Call ShowError(ex, Me)
        End Try
    End Sub

    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements _
            IMenuDetails.Menu
        Get
            ' ExitForm re-enables this same menu item when the screen closes.
            Menu = frmMenu.mnuReceiveFranking
        End Get
    End Property
End Class

' Shows a live grid of e-KYC login details that refreshes itself every two seconds while the timer
' runs. Each tick in loadGrid checks the connection and reloads the rows. It then renames the
' columns and fills in the pending and success counts for the selected firm. Cell painting looks
' up columns by the captions loadGrid assigns. Setting a row's Status to ByPassing sends an update
' after the user confirms. Option Compare Text makes every string comparison here
' case-insensitive, including the caption Select Case and the "Sqlite" and "ByPassing" checks.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ButtonPanel
Imports System.Data.OleDb
Imports CCMService.Common
Public Class frmEkycUserpanel
    ''' <summary>
    ''' Form-owned WinForms timer, so its ticks run on the UI thread. It is wired in Load, stopped
    ''' and started by the buttons, and stopped on exit or when a connection fails.
    ''' </summary>
    Private timer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer
    ''' <summary>
    ''' Shared client object: promatDBString opens and closes its gcConn, each query goes through
    ''' it, and its gcErrormessage is shown when an update returns nothing.
    ''' </summary>
    Private clib As New clientlevel.Cliole
    Private starcheck As New newekyc.newekycdata
    ''' <summary>
    ''' Holds the string returned by the connection call made in Load.
    ''' </summary>
    Dim clientdbstring As String = ""
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub frmEkycUserpanel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' The two-second refresh is set up only after this first connection call, so the first
        ' grid load happens on the first tick rather than during Load.
        clientdbstring = clib.CCMInitconnection(str_Adminconstr(0), str_Adminssoid, str_Adminpwd)
        timer.Interval = 2000
        AddHandler timer.Tick, AddressOf OnTimerTick
        timer.Start()
    End Sub
    Private Sub OnTimerTick(sender As Object, e As EventArgs)
        ' Any exception thrown during a refresh is logged here, and the timer keeps running.
        Try
            loadGrid()
        Catch ex As Exception
            ExceptionLogging.SendErrorToText(ex)
        End Try
    End Sub
    Private Sub loadGrid()
        ' The connection is re-initialised on every tick. Only the first two characters of the
        ' reply are compared with RTN_OK, so anything after a matching prefix is ignored.
        Dim arrDetails As String = clib.CCMInitconnection(str_Adminconstr(0), str_Adminssoid, str_Adminpwd)
        If (Not arrDetails.Substring(0, 2) = RTN_OK) Then
            ' The refresh stops before this message box, so it is shown once; Start resumes it.
            timer.Stop()
            CmdStop.Enabled = False
            cmdStart.Enabled = True
            MsgBox("Unable to connect to the database.")
        Else
            Dim dtClient As New DataTable
            ' Each query is wrapped in an open and close of clib.gcConn through promatDBString.
            ' The connection is therefore only held for the length of one call.
            Dim dbname As Object = promatDBString(True, "Sqlite")
            ' Mode 1 with just the admin id returns the detail rows for the grid. Its row count
            ' becomes the total-login figure.
            dtClient = starcheck.getEkycloginDetails(clib, 2, 1, str_Adminssoid, "", "", "", "", "", "", "", "")
            Dim dbclose As Object = promatDBString(False, "Sqlite")
            GrConMain.DataSource = dtClient
            ctxttotalloginclient.Text = dtClient.Rows.Count
            ' Removing the handler before adding it keeps exactly one CustomDrawCell subscription,
            ' even though this runs on every tick.
            RemoveHandler GrVwMain.CustomDrawCell, AddressOf CustomDrawCell
            AddHandler GrVwMain.CustomDrawCell, AddressOf CustomDrawCell
            ' These captions are the keys oncustomdrawcell switches on. Renaming one here without
            ' changing the matching Case stops that column from being coloured.
            GrVwMain.Columns("Username").Caption = "Username"
            GrVwMain.Columns("IsBypass").Caption = "Bypass"
            GrVwMain.Columns("VisitCount").Caption = "Total visit Count"
            GrVwMain.Columns("AppVisit").Caption = "visit this App"
            GrVwMain.Columns("PanFailedIncomeTax").Caption = "Count of Pan failed On Income tax Portal"
            GrVwMain.Columns("PanSuccessIncomeTax").Caption = "Count of Pan Success On Income tax Portal"
            GrVwMain.Columns("PanDetectedIncomeTax").Caption = "Pan Success Detected On Income Tax Portal"
            GrVwMain.Columns("PanVisitCount").Caption = "PAN visit count"
            GrVwMain.Columns("PanVisitDate").Caption = "pan visitdate"
            GrVwMain.Columns("PanFailedNsdl").Caption = "Count of Pan failed On NSDL"
            GrVwMain.Columns("PanSuccessNsdl").Caption = "Count of Pan Success Fetch OnNSDL"
            GrVwMain.Columns("PanDetectedNsdl").Caption = "Pan Fetch Detected On NSDL"
            GrVwMain.Columns("Status").Caption = "Count of VID failed On UIDAI Portal"
            GrVwMain.Columns("VidSuccessUidai").Caption = "Count of VID Success Fetch On UIDAI Portal"
            GrVwMain.Columns("UidaiVisitDetails").Caption = "Visit Details Of UAID"
            GrVwMain.Columns("BypassClickCount").Caption = "Total Count of Click Bypass btn"
            GrVwMain.Columns("RecordId").Visible = False
            ' A new read-only combo editor is built on each refresh. The user can pick only from
            ' the four listed statuses, and picking ByPassing triggers GrVwMain_CellValueChanged.
            Dim repositoryItemComboBox1 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
            repositoryItemComboBox1.Items.AddRange(New Object() {"Failed", "New Client", "Success", "ByPassing"})
            repositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            GrVwMain.Columns("Status").ColumnEdit = repositoryItemComboBox1
            Dim letotalPendingClient As New DataTable
            Dim dbname1 As Object = promatDBString(True, "Sqlite")
            ' Mode 2 with the status filter "Failed" and the selected firm returns a single-cell
            ' result. Cell (0,0) is shown as the pending count.
            letotalPendingClient = starcheck.getEkycloginDetails(clib, 2, 2, str_Adminssoid, "Failed", "", "", "", "", "", leFirm.EditValue.ToString.Trim, "")
            promatDBString(False, "Sqlite")
            ctxtTotalPendingClient.Text = letotalPendingClient.Rows(0)(0).ToString.Trim

            Dim letotalsucessClient As New DataTable
            Dim dbname2 As Object = promatDBString(True, "Sqlite")
            ' This is the same mode-2 call as the pending count, but with status "Success"; its
            ' first cell fills the success count.
            letotalsucessClient = starcheck.getEkycloginDetails(clib, 2, 2, str_Adminssoid, "Success", "", "", "", "", "", leFirm.EditValue.ToString.Trim, "")
            Dim dcc As Object = promatDBString(False, "Sqlite")
            ctxtTotalSucessClient.Text = letotalsucessClient.Rows(0)(0).ToString.Trim
        End If
    End Sub
    Public Sub CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        Try
            ' Only data rows, with a handle of zero or more, are custom-painted. Negative handles,
            ' such as group rows, keep the default look.
            If e.RowHandle > -1 Then
                oncustomdrawcell(sender, e)
            End If
        Catch ex As Exception
            ExceptionLogging.SendErrorToText(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Picks the colour for cells in five named columns. A non-empty cell turns yellow. An empty
    ''' cell turns red when the visible column to its left holds a value, except in the first case,
    ''' which only turns yellow. For example, an empty "PAN visit count" next to a "Pan Success
    ''' Detected…" cell holding "1" is painted red.
    ''' </summary>
    Public Sub oncustomdrawcell(gridview As DevExpress.XtraGrid.Views.Grid.GridView, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        Try
            Dim colIndex As Integer = e.Column.AbsoluteIndex
            Dim columname As String = ""
            Dim val As String = ""
            Dim prevals As String = ""
            ' The column is identified by its caption, not its field name, so the rename step in
            ' loadGrid must run first.
            columname = GrVwMain.Columns(colIndex).Caption
            ' The "previous" value comes from the visible column order, so hiding or moving
            ' columns changes which cell decides the red case. The first visible column has no
            ' left neighbour and keeps an empty prevals.
            If e.Column.VisibleIndex > 0 Then
                prevals = GrVwMain.GetRowCellValue(e.RowHandle, GrVwMain.VisibleColumns(e.Column.VisibleIndex - 1)).ToString.Trim '' Skip 0 index column
            End If
            Select Case columname
                Case "Pan Success Detected On Income Tax Portal"
                    val = GrVwMain.GetRowCellValue(e.RowHandle, GrVwMain.Columns(colIndex)).ToString.Trim
                    If Not val = "" Then
                        e.Appearance.BackColor = Color.Yellow
                        e.Appearance.ForeColor = Color.Black
                    End If
                Case "PAN visit count"
                    val = GrVwMain.GetRowCellValue(e.RowHandle, GrVwMain.Columns(colIndex)).ToString.Trim
                    If Not val = "" Then
                        e.Appearance.BackColor = Color.Yellow
                        e.Appearance.ForeColor = Color.Black
                    Else
                        If Not prevals = "" Then
                            e.Appearance.BackColor = Color.Red
                            e.Appearance.ForeColor = Color.Black
                        End If
                    End If
                Case "pan visitdate"
                    val = GrVwMain.GetRowCellValue(e.RowHandle, GrVwMain.Columns(colIndex)).ToString.Trim
                    If Not val = "" Then
                        e.Appearance.BackColor = Color.Yellow
                        e.Appearance.ForeColor = Color.Black
                    Else
                        If Not prevals = "" Then
                            e.Appearance.BackColor = Color.Red
                            e.Appearance.ForeColor = Color.Black
                        End If
                    End If
                Case "Count of Pan failed On NSDL"
                    val = GrVwMain.GetRowCellValue(e.RowHandle, GrVwMain.Columns(colIndex)).ToString.Trim
                    If Not val = "" Then
                        e.Appearance.BackColor = Color.Yellow
                        e.Appearance.ForeColor = Color.Black
                    Else
                        If Not prevals = "" Then
                            e.Appearance.BackColor = Color.Red
                            e.Appearance.ForeColor = Color.Black
                        End If
                    End If
                Case "Count of Pan Success Fetch OnNSDL"
                    val = GrVwMain.GetRowCellValue(e.RowHandle, GrVwMain.Columns(colIndex)).ToString.Trim
                    If Not val = "" Then
                        e.Appearance.BackColor = Color.Yellow
                        e.Appearance.ForeColor = Color.Black
                    Else
                        If Not prevals = "" Then
                            e.Appearance.BackColor = Color.Red
                            e.Appearance.ForeColor = Color.Black
                        End If
                    End If
                Case "Pan Fetch Detected On NSDL"
                    val = GrVwMain.GetRowCellValue(e.RowHandle, GrVwMain.Columns(colIndex)).ToString.Trim
                    If Not val = "" Then
                        e.Appearance.BackColor = Color.Yellow
                        e.Appearance.ForeColor = Color.Black
                    Else
                        If Not prevals = "" Then
                            e.Appearance.BackColor = Color.Red
                            e.Appearance.ForeColor = Color.Black
                        End If
                    End If
            End Select
        Catch ex As Exception
            ExceptionLogging.SendErrorToText(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Stop and Start keep the two buttons mutually exclusive, matching whether the timer is
    ''' running.
    ''' </summary>
    Private Sub CmdStop_Click(sender As Object, e As EventArgs) Handles CmdStop.Click
        Me.timer.Stop()
        CmdStop.Enabled = False
        cmdStart.Enabled = True
    End Sub
    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        Me.timer.Start()
        CmdStop.Enabled = True
        cmdStart.Enabled = False
    End Sub
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Try
            If XtraMessageBox.Show("Are you sure?", "" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' The menu entry is re-enabled so the panel can be opened again. The timer is
                ' stopped before disposal so no tick runs against disposed controls.
                menun.mnuUserEkyc.Enabled = True
                timer.Stop()
                System.GC.Collect()
                System.GC.SuppressFinalize(Me)
                Me.Dispose(True)
                Me.Close()
            End If
        Catch ex As Exception
            ExceptionLogging.SendErrorToText(ex, Me)
        End Try
    End Sub
    Private Sub GrVwMain_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GrVwMain.CellValueChanged
        Try
            Dim rowHandle = GrVwMain.FocusedRowHandle
            ' Negative row handles return early, so only data rows send an update.
            If e.RowHandle < 0 Then
                Return
            End If
            ' The user name is read from the changed row. It is both shown in the confirmation and
            ' passed as the key for the status update.
            Dim userName As String = GrVwMain.GetRowCellValue(e.RowHandle, "Username").ToString
            ' Only a change of Status to "ByPassing" does anything. Other columns and other status
            ' values are left as edited in the grid, with no update sent.
            If e.Column.FieldName = "Status" Then
                If e.Value = "ByPassing" Then
                    If XtraMessageBox.Show("Are You Sure You Want To Approved This ByPassing For URL Visit" + vbNewLine + "UserName:- " + userName, "" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        Dim arrvald As String = starcheck.Updateformstatus(clib, 2, userName, "ByPassing", "")
                        ' In Visual Basic an empty string also equals vbNullString, so both an
                        ' empty and a Nothing reply show the client's stored error message.
                        If arrvald = vbNullString Then
                            MsgBox(clib.gcErrormessage)
                        Else
                            ' A reply not starting with RTN_OK is shown as it stands, and the
                            ' handler exits without restarting the timer.
                            If (Not arrvald.Substring(0, 2) = RTN_OK) Then
                                XtraMessageBox.Show(arrvald)
                                Exit Sub
                            End If
                            Dim can As DialogResult = XtraMessageBox.Show("Approved Successfully For Username :- " + userName + " BYPass", "" & Me.Text)
                            ' The timer is restarted only after a successful update; the Start and
                            ' Stop buttons follow it.
                            Me.timer.Start()
                            CmdStop.Enabled = True
                            cmdStart.Enabled = False
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ExceptionLogging.SendErrorToText(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the connection only if it is Closed and closes it only if it is Open, so repeated
    ''' calls do nothing extra. Any dbType other than "Sqlite" is ignored. The function has no
    ''' Return, so the callers' result variables get Nothing.
    ''' </summary>
    Private Function promatDBString(ByVal booOpen As Boolean, dbType As String)
        If dbType = "Sqlite" Then
            If (booOpen) Then
                If (clib.gcConn.State = ConnectionState.Closed) Then
                    clib.gcConn.Open()
                End If
            End If
            If (Not booOpen) Then
                If (clib.gcConn.State = ConnectionState.Open) Then
                    clib.gcConn.Close()
                End If
            End If
        End If
    End Function
    Private Sub leFirm_HandleCreated(sender As Object, e As EventArgs) Handles leFirm.HandleCreated
        Try
            leFirm.Visible = True
            Dim m_strSQLQUERY As String = ""
            Dim res As String = ""
            With leFirm
                ' The firm list is loaded only while there is no data source, so later handle
                ' creations skip the query and the column setup.
                If .Properties.DataSource Is Nothing Then
                    m_strSQLQUERY += " select firmsetup.sFirmName,firmsetup.nFirmID from firmsetup  "
                    m_strSQLQUERY += " inner join footerdetl on footerdetl.sSsoId=firmsetup.sHostID "
                    ' Single quotes in the connection name are doubled before it is placed in the
                    ' literal. The join links firms to the footer rows whose SSO id matches the
                    ' firm's host id, for company 2.
                    m_strSQLQUERY += " where sConName='" & strConname.Replace("'", "''") & "' and footerdetl.nCompID= '2'"
                    ' In "ENT" mode a random query id is appended and the text is encrypted before
                    ' it is sent. Both the plain and the encrypted forms are written to the debug
                    ' log.
                    If gnCLTLCNCT = "ENT" Then
                        gsQryID = Rnd()
                        m_strSQLQUERY += " __ " & gsQryID
                        Logger.WriteLog(LogCategory.DEBUG, "dQueryID" & m_strSQLQUERY)
                        m_strSQLQUERY = CommonCryptoEngine.EncryptSql(m_strSQLQUERY, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.DEBUG, "esQUERY" & m_strSQLQUERY)
                    End If
                    .Properties.DataSource = ClientService.LoadDataSet(m_strSQLQUERY, str_Adminssoid, str_Adminpwd, str_Adminconstr(0), res, gnCLTLCNCT).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.NullText = ""
                    ' Both columns are added, but only the firm name stays visible. nFirmID is the
                    ' value member, and loadGrid reads it back through EditValue.
                    Dim idxLE As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("sFirmName", 20, "Select Firm"))
                    Dim idxCol As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("nFirmID", 10, "Firm ID"))
                    .Properties.DisplayMember = "sFirmName"
                    .Properties.ValueMember = "nFirmID"
                    .Properties.Columns("nFirmID").Visible = False
                End If
            End With
            ' The first firm is selected every time the handle is created. This gives the count
            ' queries in loadGrid a firm to filter on.
            leFirm.ItemIndex = 0
        Catch ex As Exception
            ExceptionLogging.SendErrorToText(ex)
        End Try
    End Sub
End Class

' Lists clients for the franking workflow and records their send or receive dates, with the mode
' chosen by the global pSendfrankingCalled flag ("Y" means send, anything else means receive).
' Refresh builds an Oracle-style SQL query from the date-range controls and binds the resulting
' DataTable to the grid. Grid clicks and column changes then stamp dates and can copy them down
' the remaining rows. Save writes the rows that carry a date to a CSV file, uploads it by FTP and
' passes the file name to a mode-specific stored procedure, then refreshes the list. Toolbar
' clicks raise private events that this same form handles, and the form only closes once Exit has
' been confirmed.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views

''' <summary>
''' Option Compare Text makes every string comparison here case-insensitive, so menu names, column
''' names and the "Y" mode flag match regardless of letter case.
''' </summary>
Public Class frmClientfranking
    Implements IMenuDetails
    ''' <summary>
    ''' Replaced with a new instance in Load and set to Nothing on a confirmed exit.
    ''' </summary>
    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Holds the rows from the latest Refresh and is replaced on each one. Because the grid is
    ''' bound to its DefaultView, cell edits land here, and Save reads the dates from this table
    ''' rather than from the grid.
    ''' </summary>
    Private moGridSet As New DataTable
    Private mcUact As String '*** add or edit status ***'
    ''' <summary>
    ''' False at load and set True on the first focused-column change; nothing in this form sets it
    ''' back to False.
    ''' </summary>
    Private mcfordate As Boolean
    Private moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' The FormClosing handler cancels every close until Exit sets this to True after the user
    ''' confirms.
    ''' </summary>
    Private mbFormClose As Boolean
    ''' <summary>
    ''' Empty until a Refresh loads rows and then "I". The grid handlers do nothing while it is
    ''' empty, and Save passes it to the stored procedure as icmuact.
    ''' </summary>
    Private mCucat As String
    ''' <summary>
    ''' Tracks whether Find last made the find panel permanently visible, so each Find press flips
    ''' it.
    ''' </summary>
    Private llFindEnabled As Boolean = False '* Check Find Panel Enable or Disable
    ''' <summary>
    ''' Set True only while Save re-runs Refresh, so the "No Data found" message is not shown when
    ''' the just-saved clients drop out of the list.
    ''' </summary>
    Private Saved As Boolean = False
    ''' <summary>
    ''' The dates that setdate copies down the grid: chkdate for the send or received date, chkdate1
    ''' for the agreement date.
    ''' </summary>
    Private chkdate, chkdate1 As Date
    ''' <summary>
    ''' Gates the "mark all" prompt in setdate, which only asks while this is 0. After a prompt it
    ''' holds the focused data-source index. Clearform, focused-column changes and client-code
    ''' clicks reset it to 0.
    ''' </summary>
    Private count As Integer
    ''MENU''
    Private Event frmSave()
    Private Event frmNew()
    Private Event frmEdit()
    Private Event frmRefresh()
    Private Event frmDelete()
    Private Event frmFind()
    Private Event frmExcel()
    Private Event frmExit()
    ''' <summary>
    ''' Shows the wait form before the designer builds the controls; the end of Load hides it.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Escape anywhere this handler receives it asks whether to clear the form, through Clearform.
    ''' </summary>
    Private Sub frmClientfranking_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Try
            If (e.KeyCode = Keys.Escape) Then
                Clearform()
            End If
        Catch Excep As Exception
            CatchOperations(Excep, Me)
            Exit Sub
        End Try


    End Sub
    ''' <summary>
    ''' Sets up the window for the current mode, builds the toolbar and puts the date filter in its
    ''' default "entire date" state. In send mode the window is narrower and grid columns 3 to 5 are
    ''' hidden. In receive mode columns 3 and 4 show, and column 5 stays hidden in both modes.
    ''' </summary>
    Private Sub frmClientfranking_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MenuItem As Object
        Dim mnuCol As New Collections.ArrayList
        Dim mnuClass As New Collections.ArrayList
        Me.Top = 0
        Me.Left = 0
        'if pSendfrankingCalled=Y send perspective
        If pSendfrankingCalled = "Y" Then
            Me.Text = "Franking Module : Send Client Forms "
            Me.Width = 500
            With grvwClientFranking
                .Columns(3).Visible = False
                .Columns(4).Visible = False
                .Columns(5).Visible = False
            End With

        Else
            Me.Text = "Franking Module : Received Client Forms "
            Me.Width = 682
            With grvwClientFranking
                .Columns(3).Visible = True
                .Columns(4).Visible = True
                .Columns(5).Visible = False
            End With
        End If
        Try

            moLDToolBar = New LDToolBar()
            With mnuCol

                ' The item names are what brMainmenu_ItemClick and the enable loops below compare
                ' against: Refresh, Save, Excel, Find and Exit.
                .Add("&Refresh$0") '*''Refresh
                .Add("&Save$1")
                .Add("Ex&cel$2")
                .Add("&Find$3")
                .Add("E&xit$4")
            End With

            moLDToolBar = New LDToolBar() '*** INITIALISE TOOL BAR
            moLDToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, mnuCol)
            ' Save starts disabled; the next Refresh enables it.
            For Each MenuItem In brMainMenu.Items
                If (MenuItem.name = "Save") Then
                    MenuItem.enabled = False
                Else
                    MenuItem.enabled = True
                End If
                MenuItem.hint = MenuItem.name
            Next

            ' The checkbox starts checked, so both pickers are disabled and Refresh will ignore
            ' the range; both dates default to today.
            mcfordate = False
            grvwClientFranking.ColumnPanelRowHeight = 30
            nchkEntireDate.CheckState = CheckState.Checked
            ddpFormEntryDate.Enabled = False
            ddpFormEntryDateTo.Enabled = False
            ddpFormEntryDate.Text = Today
            ddpFormEntryDateTo.Text = Today
            WaitForm.Instance("Loading...", Nothing) = False
        Catch Excep As Exception
            CatchOperations(Excep, Me)
        End Try
     
    End Sub
    ''' <summary>
    ''' On confirmation, re-enables the main-menu entries, marks the close as allowed and closes.
    ''' Answering No leaves the form open and unchanged.
    ''' </summary>
    Private Sub frmClientfranking_frmExit() Handles Me.frmExit
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            mbFormClose = True '** FORM IS CLOSING (THIS VARIBLE IS USED IN FORM CLOSE **' 
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuSendFranking.Enabled = True
                .mnuReceiveFranking.Enabled = True
            End With
            moLdcommFunc = Nothing
            moLDToolBar = Nothing
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Builds one of four queries from the mode and the entire-date checkbox, loads the result into
    ''' moGridSet and binds it to the grid. It then locks the date filter so it cannot change until
    ''' Clearform.
    ''' </summary>
    Private Sub frmClientfranking_frmRefresh() Handles Me.frmRefresh
        ' Menu Control Toobar and below 2 declaretion for check menu control
        Dim MenuItem As Object
        Dim clist As String = ""
        Dim lcerror As String = ""
        Try
            ' This button-state pass runs before the date check, so an early exit below still
            ' leaves Refresh disabled and Save enabled.
            For Each MenuItem In brMainMenu.Items
                If (MenuItem.name = "Refresh") Then
                    MenuItem.enabled = False
                Else
                    MenuItem.enabled = True
                End If
            Next
            ' The check runs even when the entire-date box is checked, because the disabled
            ' pickers still hold their dates.
            If (ddpFormEntryDate.DateTime > ddpFormEntryDateTo.DateTime) Then
                XtraMessageBox.Show("From date can not be greater than To date", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            WaitForm.Instance("Refreshing...", Me) = True
            clist = ""
            ' Unchecked means the picked range applies; checked means all dates.
            If nchkEntireDate.CheckState = CheckState.Unchecked Then
                If pSendfrankingCalled = "Y" Then
                    clist = ""
                    ' Send with a range: active clients whose form status is neither R nor C and
                    ' that have no TBLFRANKING row at all. DSENDDATE is a one-space text
                    ' placeholder, so it is never null in this result.
                    clist = clist + " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, "
                    clist = clist + " TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                    clist = clist + " ' ' AS DSENDDATE,TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER "
                    clist = clist + " FROM TBLCLMAST TBLCLMAST "
                    clist = clist + " WHERE TBLCLMAST.CCLIENTSTATUS = 'A' "
                    clist = clist + " AND (TBLCLMAST.CFORMSTATUS != 'R' AND TBLCLMAST.CFORMSTATUS != 'C') "
                    clist = clist + " AND NOT EXISTS  (SELECT 'X'  FROM TBLFRANKING WHERE"
                    clist = clist + "  TBLCLMAST.NCOMMONCLIENTNUMBER=TBLFRANKING.NCOMMONCLIENTNUMBER) "
                    If (ddpFormEntryDate.Text <> "" And ddpFormEntryDateTo.Text <> "") Then
                        ' Compares the account-opened date truncated to the day by the
                        ' TO_CHAR/TO_DATE round trip, with both ends inclusive. The invariant
                        ' dd/MM/yyyy text must match the DD/MM/YYYY mask, so the fifth day of
                        ' March is sent as '05/03/' followed by the year.
                        clist = clist + " AND TO_DATE(TO_CHAR(TBLCLMAST.DACCOUNTOPENDON, 'DD/MM/YYYY'), "
                        clist = clist + "     'DD/MM/YYYY') >= TO_DATE('" & ddpFormEntryDate.DateTime.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & "', 'DD/MM/YYYY') "
                        clist = clist + " AND TO_DATE(TO_CHAR(TBLCLMAST.DACCOUNTOPENDON, 'DD/MM/YYYY'), "
                        clist = clist + "     'DD/MM/YYYY') <= TO_DATE('" & ddpFormEntryDateTo.DateTime.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & "', 'DD/MM/YYYY')"
                    End If
                    clist = clist + " ORDER BY TBLCLMAST.CCLIENTCODE "
                Else '* RECEIVE FRANKING *'

                    clist = ""
                    ' Receive: clients with a franking row that has a send date but no received
                    ' date. In Oracle the '' placeholders come back as NULL, so DRECEIVEDDATE and
                    ' DAGREMENTDATE start null until the user stamps them.
                    clist = clist + " SELECT TBLCLMAST.CCLIENTCODE,TBLCLMAST.CCLIENTNAME , TBLFRANKING.DSENDDATE,'' AS DRECEIVEDDATE,'' AS DAGREMENTDATE ,"
                    clist = clist + " TBLCLMAST.NCOMMONCLIENTNUMBER "
                    clist = clist + " FROM TBLCLMAST,TBLFRANKING  "
                    clist = clist + " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER"
                    clist = clist + " AND TBLFRANKING.DSENDDATE IS NOT NULL "
                    clist = clist + " AND TBLFRANKING.DRECEIVEDDATE IS NULL  "
                    ' Only when this company setting equals the literal shown is the list limited
                    ' to active clients.
                    If gCompanyinfo(16) = "0002" Then
                        clist = clist + " AND TBLCLMAST.CCLIENTSTATUS='A' "
                    End If
                    If (ddpFormEntryDate.Text <> "" And ddpFormEntryDateTo.Text <> "") Then
                        ' The range filters on the franking send date itself, with no time
                        ' truncation, both ends inclusive.
                        clist = clist + " AND TBLFRANKING.DSENDDATE  >= TO_DATE('" & ddpFormEntryDate.DateTime.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & "','DD/MM/YYYY') "
                        clist = clist + " AND TBLFRANKING.DSENDDATE  <= TO_DATE('" & ddpFormEntryDateTo.DateTime.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & "','DD/MM/YYYY') "
                    End If
                    clist = clist + " ORDER BY CCLIENTCODE "
                End If
            Else
                If pSendfrankingCalled = "Y" Then
                    clist = ""
                    ' Send with all dates: the (+) outer join together with the NOT IN subquery
                    ' keeps only clients without any franking row. All three date columns
                    ' therefore come back null, and DAGREMENTDATE aliases the send date.
                    clist = clist + " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, "
                    clist = clist + " TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                    clist = clist + " TBLFRANKING.DSENDDATE AS DSENDDATE, "
                    clist = clist + " TBLFRANKING.DRECEIVEDDATE AS DRECEIVEDDATE, "
                    clist = clist + " TBLFRANKING.DSENDDATE AS DAGREMENTDATE, "
                    clist = clist + " TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER "
                    clist = clist + " FROM TBLCLMAST TBLCLMAST, "
                    clist = clist + " TBLFRANKING TBLFRANKING "
                    clist = clist + " WHERE TBLCLMAST.CCLIENTSTATUS = 'A' "
                    clist = clist + " AND (TBLCLMAST.CFORMSTATUS != 'R' AND TBLCLMAST.CFORMSTATUS != 'C') "
                    clist = clist + " AND TBLCLMAST.NCOMMONCLIENTNUMBER=TBLFRANKING.NCOMMONCLIENTNUMBER(+) "
                    clist = clist + " AND TBLCLMAST.NCOMMONCLIENTNUMBER NOT IN "
                    clist = clist + " (SELECT TBLFRANKING.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER FROM TBLFRANKING) "
                    clist = clist + " ORDER BY TBLCLMAST.CCLIENTCODE "
                Else

                    clist = ""
                    clist = clist + " SELECT TBLCLMAST.CCLIENTCODE,TBLCLMAST.CCLIENTNAME , TBLFRANKING.DSENDDATE,'' AS DRECEIVEDDATE,'' AS DAGREMENTDATE , "
                    clist = clist + " TBLCLMAST.NCOMMONCLIENTNUMBER "
                    clist = clist + " FROM TBLCLMAST,TBLFRANKING   "
                    clist = clist + " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER"
                    clist = clist + " AND TBLFRANKING.DSENDDATE IS NOT NULL "
                    clist = clist + " AND TBLFRANKING.DRECEIVEDDATE IS NULL  "
                    If gCompanyinfo(16) = "0002" Then
                        clist = clist + " AND TBLCLMAST.CCLIENTSTATUS='A' "
                    End If
                    clist = clist + " ORDER BY CCLIENTCODE "
                End If
            End If
            ' Runs the query on the first connection string with the session credentials.
            moGridSet = LD_DataTable(clist, gcUserId, gcUserPass, gcDataString(0), lcerror)
            ' With no rows the previous grid contents stay bound and the date controls stay
            ' enabled, so the user can adjust the filter and refresh again. Save is disabled.
            If (moGridSet.Rows.Count = 0) Then
                WaitForm.Instance("Loading...", Nothing) = False
                If Saved = False Then
                    XtraMessageBox.Show("No Data found", "ZENSATRO - " & Me.Text)
                End If
                For Each MenuItem In brMainMenu.Items
                    If (MenuItem.name = "Save") Then
                        MenuItem.enabled = False
                    Else
                        MenuItem.enabled = True
                    End If
                Next
                Exit Sub
            End If
            ' After a successful load the filter is locked; Clearform is the only path here that
            ' re-enables it.
            nchkEntireDate.Enabled = False
            grpDateDetails.Enabled = False

            If Not moGridSet Is Nothing Then
                If moGridSet.Rows.Count > 0 Then
                    ' Binding the DefaultView rather than a copy is what lets grid edits reach
                    ' moGridSet for Save.
                    gcConClientFranking.DataSource = moGridSet.DefaultView
                    SetGridFeatures(grvwClientFranking)
                    grvwClientFranking.ShowFindPanel()
                    ' From here on the grid click, focus and value handlers act on events.
                    mCucat = "I"
                    With grvwClientFranking
                        If pSendfrankingCalled = "Y" Then
                            .Columns(3).Visible = False
                            .Columns(4).Visible = False
                            .Columns(5).Visible = False
                        Else
                            .Columns(3).Visible = True
                            .Columns(4).Visible = True

                            ' Receive mode: the send date is read-only, and only the received and
                            ' agreement dates can be edited.
                            .Columns(2).OptionsColumn.AllowEdit = False
                            .Columns(3).OptionsColumn.AllowEdit = True
                            .Columns(4).OptionsColumn.AllowEdit = True
                            .Columns(5).Visible = False
                        End If
                    End With
                End If
            End If
            WaitForm.Instance("Loading...", Nothing) = False
        Catch Excep As Exception
            WaitForm.Instance("Loading...", Nothing) = False
            CatchOperations(Excep, Me)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Maps toolbar item names to the private form events. Any exception from a handler, including
    ''' those Save raises before its own Try, is caught here.
    ''' </summary>
    Private Sub brMainmenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick

        Try

            '** SYSTEM MENU **'
            If e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If


        Catch Excep As Exception
            CatchOperations(Excep, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Blocks the window's close box and any other close until Exit has set mbFormClose.
    ''' </summary>
    Private Sub frmClientfranking_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If mbFormClose = False Then
            e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' After confirmation, restores the pre-query state: Save disabled, date filter unlocked with
    ''' both pickers on the system date, grid unbound and find panel hidden. The checkbox keeps its
    ''' current checked state, but the pickers are disabled either way until the box is toggled.
    ''' </summary>
    Private Sub Clearform()

        Dim MenuItem As Object
        '*****  CONFIRM TO CLEAR *****'
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            For Each MenuItem In brMainMenu.Items
                If (MenuItem.name = "Save") Then
                    MenuItem.enabled = False
                Else
                    MenuItem.enabled = True
                End If
            Next
            count = 0
            grpDateDetails.Enabled = True
            ddpFormEntryDate.Text = gcSystemdate
            ddpFormEntryDateTo.Text = gcSystemdate
            nchkEntireDate.Enabled = True
            ddpFormEntryDate.Enabled = False
            ddpFormEntryDateTo.Enabled = False
            ' Unbinding makes the Excel action report that there is nothing to export.
            gcConClientFranking.DataSource = Nothing
            grvwClientFranking.HideFindPanel()
            mcUact = ""
        End If

    End Sub
    ''' <summary>
    ''' The pickers are editable only while the all-dates box is unchecked.
    ''' </summary>
    Private Sub nchkEntireDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nchkEntireDate.CheckedChanged
        If nchkEntireDate.Checked = False Then
            ddpFormEntryDate.Enabled = True
            ddpFormEntryDateTo.Enabled = True
        Else
            ddpFormEntryDate.Enabled = False
            ddpFormEntryDateTo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes ClientFranking.csv to the local output folder, replacing any earlier file, in the
    ''' system default ANSI encoding. It then asks whether to update. Yes uploads the file by FTP
    ''' and runs the stored procedure for the current mode. No stops, and Cancel refreshes without
    ''' uploading.
    ''' </summary>
    Private Sub frmClientfranking_frmSave() Handles Me.frmSave
        Dim FSO As System.IO.StreamWriter
        Dim lcAns As String
        Dim lcfileName As String
        Dim lnCsvFile As Integer
        Dim lsLine As String
        Dim i As Integer
        Dim arVal As ArrayList
        Dim lcRes As String
        Dim llgfileTransfered As Boolean
        'Save the client list file for processing************************
        If grvwClientFranking.RowCount = 0 Then
            XtraMessageBox.Show("No Details Found", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        lcfileName = "ClientFranking.csv"
        lnCsvFile = 0
        ' The writer is opened before the Try, so a failure to create the file is reported by the
        ' toolbar click handler instead of the Catch below.
        FSO = New IO.StreamWriter(gcLocalOutPutFolder + "\" + lcfileName, False, System.Text.Encoding.Default)
        Try
            moGridSet.AcceptChanges()
            lsLine = ""
            If pSendfrankingCalled = "Y" Then
                For i = 0 To moGridSet.Rows.Count - 1
                    ' Send rows are written when DSENDDATE is not DBNull. With the ranged query
                    ' its one-space placeholder passes this test for every row, and the blank
                    ' check below writes an empty send-date field for rows never stamped.
                    If Not IsDBNull(moGridSet.Rows(i)("DSENDDATE")) Then
                        lnCsvFile += 1
                        ' Each line is code,name,send date,common client number followed by a
                        ' trailing comma; values are trimmed but not quoted.
                        lsLine = lsLine & moGridSet.Rows(i)("CCLIENTCODE").ToString.Trim & ","
                        lsLine = lsLine & moGridSet.Rows(i)("CCLIENTNAME").ToString.Trim & ","
                        If moGridSet.Rows(i)("DSENDDATE").ToString.Trim = "" Then
                            lsLine = lsLine & ","
                        Else
                            lsLine = lsLine & FormatDateTime(moGridSet.Rows(i)("DSENDDATE"), DateFormat.ShortDate) & ","
                        End If
                        lsLine = lsLine & moGridSet.Rows(i)("NCOMMONCLIENTNUMBER").ToString.Trim & ","
                        FSO.WriteLine(lsLine)
                        lsLine = ""
                    End If
                Next
                ' A line of four commas ends every file, including one with no data rows.
                lsLine = ",,,,"
                FSO.WriteLine(lsLine)
                FSO.Close()
            Else
                For i = 0 To moGridSet.Rows.Count - 1
                    ' In receive mode only rows whose received date was stamped or typed are
                    ' written, since the query returns it null.
                    If Not IsDBNull(moGridSet.Rows(i)("DRECEIVEDDATE")) Then
                        lnCsvFile += 1
                        lsLine = ""
                        lsLine = lsLine & moGridSet.Rows(i)("CCLIENTCODE").ToString.Trim & ","
                        lsLine = lsLine & moGridSet.Rows(i)("CCLIENTNAME").ToString.Trim & ","
                        ' The send date from the database is written without the short-date
                        ' formatting applied to the other two dates.
                        lsLine = lsLine & IIf(IsDBNull(moGridSet.Rows(i)("DSENDDATE")), "", moGridSet.Rows(i)("DSENDDATE")) & ","
                        If moGridSet.Rows(i)("DRECEIVEDDATE").ToString.Trim = "" Then
                            lsLine = lsLine & ","
                        Else
                            lsLine = lsLine & FormatDateTime(moGridSet.Rows(i)("DRECEIVEDDATE"), DateFormat.ShortDate) & ","
                        End If
                        If moGridSet.Rows(i)("DAGREMENTDATE").ToString.Trim = "" Then
                            lsLine = lsLine & ","
                        Else
                            lsLine = lsLine & FormatDateTime(moGridSet.Rows(i)("DAGREMENTDATE"), DateFormat.ShortDate) & ","
                        End If


                        lsLine = lsLine & moGridSet.Rows(i)("NCOMMONCLIENTNUMBER").ToString.Trim & ","

                        FSO.WriteLine(lsLine)
                        lsLine = ""

                    End If
                Next

                lsLine = ",,,,"
                FSO.WriteLine(lsLine)
                FSO.Close()
            End If
            ' When no row qualified, the file holds only the end line and nothing is uploaded or
            ' updated.
            If lnCsvFile = 0 Then
                XtraMessageBox.Show("No records for saving", "ZENSATRO - " + Me.Text)
                Exit Sub
            End If

            'udpate the data*********************************
            lcAns = XtraMessageBox.Show("Do You Want To Update", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel)
            If lcAns = vbYes Then
                ' The upload uses the local folder, while the procedure below is given
                ' gcOutputfolder as the file's directory.
                llgfileTransfered = Ftptransfer(gcLocalOutPutFolder, "\" + lcfileName)
                If llgfileTransfered = False Then
                    Exit Sub
                End If
                ' Each entry packs a parameter name and flags separated by ¥ with the value last;
                ' oresult carries no value.
                arVal = New Collections.ArrayList                          '* VALUES ARRAY 
                With arVal                      '* VALUES FOR PARAMETERS
                    .Add("oresult¥O¥C¥")
                    .Add("icmuact¥I¥C¥" & mCucat)
                    .Add("icuser¥I¥C¥" & gcUserId)
                    .Add("icfilename¥I¥C¥" & lcfileName)
                    .Add("icfiledir¥I¥C¥" & gcOutputfolder)
                End With
                If pSendfrankingCalled = "Y" Then 'send franking
                    lcRes = LD_ExecProcedure("ZENSATRO.Sp_CmClientFranking", arVal, gcUserId, gcUserPass, gcDataString(0), 1)
                Else
                    lcRes = LD_ExecProcedure("ZENSATRO.Sp_CmReceiveFranking", arVal, gcUserId, gcUserPass, gcDataString(0), 1)
                End If
                ' A result starting with "99" counts as success. The text after the first two
                ' characters is shown in both cases, but only success goes on to refresh.
                If lcRes.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcRes.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(lcRes.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                ' The refresh re-queries with the still-locked filter, and Saved hides the
                ' empty-list message when every saved client has dropped out of the list.
                Saved = True
                RaiseEvent frmRefresh()
                Saved = False
                nchkEntireDate.CheckState = CheckState.Checked

            Else
                If lcAns = vbNo Then
                    Exit Sub
                Else
                    If lcAns = vbCancel Then
                        ' Cancel discards the pending dates by reloading from the database; the
                        ' written file is left in place but never uploaded.
                        RaiseEvent frmRefresh()
                        nchkEntireDate.CheckState = CheckState.Checked

                    End If

                End If

            End If
        Catch Excep As Exception
            FSO.Close()
            CatchOperations(Excep, Me)
            Exit Sub

        End Try
    End Sub
    ''' <summary>
    ''' Each press flips whether the grid's find panel is pinned visible; with no rows it only
    ''' reports that there is nothing found.
    ''' </summary>
    Private Sub frmClientfranking_frmFind() Handles Me.frmFind
        If grvwClientFranking.RowCount = 0 Then
            XtraMessageBox.Show("No Details Found", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If llFindEnabled = False Then
            grvwClientFranking.OptionsFind.AlwaysVisible = True
            grvwClientFranking.ShowEditor()
            llFindEnabled = True
        Else
            grvwClientFranking.OptionsFind.AlwaysVisible = False
            grvwClientFranking.ShowEditor()
            llFindEnabled = False
        End If
    End Sub
    ''' <summary>
    ''' Exports the grid view through FrmSpreadSheet when something is bound, which is false after
    ''' Clearform or before the first successful Refresh.
    ''' </summary>
    Private Sub frmClientfranking_frmExcel() Handles Me.frmExcel
        If gcConClientFranking.DataSource Is Nothing Then
            XtraMessageBox.Show("No Details To Export", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        Try
            FrmSpreadSheet.ShowDocument(grvwClientFranking, Me, True, Nothing, Nothing, False, False, False)
        Catch Excep As Exception
            CatchOperations(Excep, Me)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Clicking a client-code cell stamps the system date as dd/MM/yyyy text: into the send date in
    ''' send mode, or into both the received and agreement dates in receive mode. setdate then runs
    ''' for the clicked column in every case.
    ''' </summary>
    Private Sub grvwClientFranking_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwClientFranking.RowCellClick
        '* IF SELECTED IS FROM GRID OR FIND
        Dim lnRow As String

        If mCucat = "" Then
            Exit Sub
        End If
        lnRow = grvwClientFranking.GetFocusedDataSourceRowIndex
        If e.Column.FieldName = "CCLIENTCODE" Then
            If grvwClientFranking.GetRowCellValue(grvwClientFranking.FocusedRowHandle, "CCLIENTCODE").ToString <> "" Then
                If pSendfrankingCalled = "Y" Then
                    grvwClientFranking.SetRowCellValue(grvwClientFranking.FocusedRowHandle, "DSENDDATE", Format(gcSystemdate, "dd/MM/yyyy"))
                Else
                    grvwClientFranking.SetRowCellValue(grvwClientFranking.FocusedRowHandle, "DRECEIVEDDATE", Format(gcSystemdate, "dd/MM/yyyy"))
                    grvwClientFranking.SetRowCellValue(grvwClientFranking.FocusedRowHandle, "DAGREMENTDATE", Format(gcSystemdate, "dd/MM/yyyy"))

                End If

            End If
        End If
        setdate(e.Column.FieldName, grvwClientFranking.FocusedRowHandle)
    End Sub
    ''' <summary>
    ''' When maximised, pushes the main menu's logo and motto controls behind this form; the other
    ''' window states change nothing.
    ''' </summary>
    Private Sub frmClientfranking_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged

        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf (Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal) Then

            With frmMenu
            End With
        End If

    End Sub
    ''' <summary>
    ''' Returns early for unloaded grids and client-code edits, and otherwise does nothing either.
    ''' </summary>
    Private Sub grvwClientFranking_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwClientFranking.CellValueChanged
        If mCucat = "" Then
            Exit Sub
        ElseIf e.Column.FieldName = "CCLIENTCODE" Then
            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' Leaving a date column runs setdate with that column. For the send and agreement dates it
    ''' passes the row handle one above the focused row, and for the received date the focused row
    ''' itself. Resetting count to 0 allows the next setdate call to prompt again.
    ''' </summary>
    Private Sub grvwClientFranking_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwClientFranking.FocusedColumnChanged
        If mCucat = "" Then
            Exit Sub
        ElseIf (e.PrevFocusedColumn.FieldName = "DSENDDATE" Or e.PrevFocusedColumn.FieldName = "DAGREMENTDATE") Then
            setdate(e.PrevFocusedColumn.FieldName, grvwClientFranking.FocusedRowHandle - 1)
        ElseIf e.PrevFocusedColumn.FieldName = "DRECEIVEDDATE" Then
            setdate(e.PrevFocusedColumn.FieldName, grvwClientFranking.FocusedRowHandle)
        End If
        mcfordate = True
        count = 0

    End Sub


    ''' <summary>
    ''' Offers to copy a date from one row to every following row. It only asks while count is 0. In
    ''' send mode it also needs the row above the focused row to have a non-null send date, and in
    ''' receive mode the focused row must have a non-null received date.
    ''' </summary>
    Private Sub setdate(ByVal lccol As String, ByVal lnrow As Integer)
        Dim lcAns As String
        Dim lntorow As Integer
        If pSendfrankingCalled = "Y" Then

            If IsDBNull(grvwClientFranking.GetRowCellValue(grvwClientFranking.FocusedRowHandle - 1, "DSENDDATE")) Then
                Exit Sub
            End If
            If lccol = "DSENDDATE" Then
                ' A client-code click also clears count, so every click can prompt again.
                chkdate = grvwClientFranking.GetRowCellValue(lnrow, "DSENDDATE")
            End If
            If lccol = "CCLIENTCODE" Then
                count = 0
                chkdate = grvwClientFranking.GetRowCellValue(lnrow, "DSENDDATE")
            End If
            If mcfordate = False Then
                If count > 0 Then
                    Exit Sub

                End If

            End If
            If count > 0 Then
                Exit Sub
            End If
            ' For example, with 10 rows and focus on data-source index 3, Yes writes chkdate to
            ' rows 3 through 9 and sets count to 3, which suppresses further prompts until a
            ' reset. At index 0, count stays 0, so the prompt can return at once.
            lcAns = XtraMessageBox.Show("Do you want mark all", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel)
            ' The send branch always writes DSENDDATE, so clearing the column name here does not
            ' change what is copied.
            lccol = ""
            If lcAns = vbYes Then
                count = grvwClientFranking.GetFocusedDataSourceRowIndex
                For lntorow = count To grvwClientFranking.RowCount - 1
                    grvwClientFranking.SetRowCellValue(lntorow, "DSENDDATE", Format(chkdate, "dd/MM/yyyy"))
                Next
            Else
                count = grvwClientFranking.GetFocusedDataSourceRowIndex
                grvwClientFranking.SelectRow(count)
            End If

        Else
            If IsDBNull(grvwClientFranking.GetRowCellValue(grvwClientFranking.FocusedRowHandle, "DRECEIVEDDATE")) Then
                Exit Sub
            End If
            ' When called for CCLIENTCODE, neither date is re-read, and a Yes writes nothing; it
            ' only updates count.
            If lccol = "DRECEIVEDDATE" Then
                chkdate = grvwClientFranking.GetRowCellValue(lnrow, "DRECEIVEDDATE")
            ElseIf lccol = "DAGREMENTDATE" Then
                chkdate = grvwClientFranking.GetRowCellValue(lnrow, "DRECEIVEDDATE")
                chkdate1 = grvwClientFranking.GetRowCellValue(lnrow, "DAGREMENTDATE")
            End If

            If mcfordate = False Then
                If count > 0 Then
                    Exit Sub

                End If

            End If
            If count > 0 Then
                Exit Sub
            End If
            lcAns = XtraMessageBox.Show("Do you want mark all", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel)

            If lcAns = vbYes Then
                count = grvwClientFranking.GetFocusedDataSourceRowIndex
                For lntorow = count To grvwClientFranking.RowCount - 1
                    If lccol = "DRECEIVEDDATE" Then
                        grvwClientFranking.SetRowCellValue(lntorow, "DRECEIVEDDATE", Format(chkdate, "dd/MM/yyyy"))
                    ElseIf lccol = "DAGREMENTDATE" Then
                        grvwClientFranking.SetRowCellValue(lntorow, "DAGREMENTDATE", Format(chkdate1, "dd/MM/yyyy"))
                    End If

                Next
            Else
                count = grvwClientFranking.GetFocusedDataSourceRowIndex
                grvwClientFranking.SelectRow(count)
            End If

        End If
    End Sub

    ''' <summary>
    ''' F1 opens the help file beside the executable at a topic chosen by mode and by the sender's
    ''' name. In the shown code this handler is attached only to the checkbox's KeyDown.
    ''' </summary>
    Private Sub nchkEntireDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nchkEntireDate.KeyDown
        Try

            If (e.KeyCode = Keys.F1) Then
                Dim lcObjName
                If pSendfrankingCalled = "Y" Then
                    lcObjName = sender.name
                    If (lcObjName = "nchkEntireDate") Then
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1472")
                    ElseIf (lcObjName = "ddpFormEntryDate") Then
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1473")
                    ElseIf (lcObjName = "ddpFormEntryDateTo") Then
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1474")

                    End If
                Else
                    lcObjName = sender.name
                    If (lcObjName = "nchkEntireDate") Then
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1475")
                    ElseIf (lcObjName = "ddpFormEntryDate") Then
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1476")
                    ElseIf (lcObjName = "ddpFormEntryDateTo") Then
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1477")

                    End If

                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reports the receive-franking menu entry in both modes.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem _
    Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuReceiveFranking
        End Get
    End Property
End Class

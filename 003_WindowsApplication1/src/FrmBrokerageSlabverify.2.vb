' Lets a user pick one of nine brokerage or charge master types, load that master's rows with
' status 'I' into a grid, tick each row as verified, and hand the marks to a database procedure.
' The type label chosen in lecytevo drives three matching lists: the lookup's source query, the
' Select Case in cmdRefresh_Click and the one in grVwVerifyBrokerage_DoubleClick. Saving writes
' the grid rows to a CSV in gcLocalOutPutFolder and sends it with Ftptransfer. Only after a Yes
' answer does it run ZENSATRO.SP_BROKERAGEVERIFY and refresh. Button enabling sets the required
' order: choose a type, Refresh, mark rows, Save. The form closes only through Exit.
Option Compare Text
Imports System.IO
Imports DevExpress.XtraEditors
Public Class FrmBrokerageSlabverify
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Stays False until the user confirms Exit. FormClosing cancels every close request on this
    ''' form while it is False, so the close box and Alt+F4 do nothing.
    ''' </summary>
    Dim IsExiting As Boolean = False
    Dim moClientVerify As New DataTable
    Dim moLDBackOffice As New DataTable
    Dim moCDSL As New DataTable
    Dim moNSDL As New DataTable
    ''' <summary>
    ''' Empty until the user answers Yes to the update prompt, then "U". It is sent as the icuact
    ''' parameter, and cmdRefresh_Click checks it to decide whether an empty result shows the
    ''' no-data message. Clearform resets it to empty.
    ''' </summary>
    Dim mCucat As String
    ''' <summary>
    ''' The same name is used for the local CSV, the FTP transfer and the icfilename parameter, so
    ''' the procedure is pointed at the file this form just wrote.
    ''' </summary>
    Dim lcFilename As String = "brokerageverify.csv"
    ''' <summary>
    ''' Running count of rows marked verified, shown in lblText2. It is reset to 0 on each refresh
    ''' and clear, and moved by one on each checkbox toggle.
    ''' </summary>
    Public mncount As Integer
    Public Sub New()
        ' The wait form is raised before the designer builds the controls and is hidden at the end
        ' of FrmBrokerageSlabverify_Load.
        WaitForm.Instance("Loading...", Me) = True
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub FrmBrokerageSlabverify_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only cmdExit_Click sets IsExiting, and only after the Yes answer, so any other path to
        ' closing is cancelled here.
        If Not (IsExiting) Then
            e.Cancel = True
        End If
    End Sub
    Private Sub FrmBrokerageSlabverify_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape asks before clearing. Ctrl with R, S, E or X routes to the matching button,
            ' so the keys go through the same handlers as a click.
            If e.KeyCode = Keys.Escape Then
                Call Clearform()
            ElseIf e.Control = True Then
                If e.KeyValue = Keys.R Then
                    cmdRefresh.PerformClick()
                ElseIf e.KeyValue = Keys.S Then
                    cmdSave.PerformClick()
                ElseIf e.KeyValue = Keys.E Then
                    cmdExcel.PerformClick()
                ElseIf e.KeyValue = Keys.X Then
                    cmdExit.PerformClick()
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub FrmBrokerageSlabverify_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            Me.Top = 0
            Me.Left = 0
            ' Pushes the main menu's logo and motto controls behind other controls so this form
            ' shows over them. SizeChanged repeats this when the form is maximised.
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .PnlApexMoto.SendToBack()
                .lblapexMoto.SendToBack()
            End With
            CType(Me, Form).BringToFront()
            ' The check editor stores 1 for ticked and 0 otherwise, with grayed and null also
            ' mapping to 0. NVERIFY therefore keeps the 0/1 values the queries start with, which
            ' cmdSave_Click and RepVerify_CheckStateChanged test with = 1.
            With Me.RepVerify
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
                .NullText = 0D
            End With


            ' Refresh stays disabled until lecytevo_Validated sees a non-blank type. Save and
            ' Excel are enabled only by the refresh and save paths.
            cmdRefresh.Enabled = False
            cmdSave.Enabled = False
            cmdExcel.Enabled = False

            lecytevo.ItemIndex = 0
            lecytevo.Focus()
            ' Cleared here and set to True only by grVwVerifyBrokerage_DoubleClick, just before a
            ' detail form opens.
            mbCalledFrombrokslabverify = False
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Call Create_ExcelFile()

    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click

        ' Re-enables the main menu entries before closing, then records the exit with ActionAudit.
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuBrokslabverify.Enabled = True
            End With
            Call ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuBrokslabverify)
            Me.Close()
        End If
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Dim lcsql, lcErr As String
        Dim loDs As DataTable
        Dim nRow As Integer
        Try
            WaitForm.Instance("Refreshing...", Me) = True
            ' Each refresh is recorded with ActionAudit before the query runs.
            Call ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnuBrokslabverify)
            lcsql = "" : lcErr = ""
            ' Under Option Compare Text, these labels match EditValue without regard to case. They
            ' must stay in step with the list built in lecytevo_HandleCreated and with
            ' grVwVerifyBrokerage_DoubleClick. If no label matches, lcsql stays empty.
            Select Case lecytevo.EditValue
                ' Every branch returns the same shape: code, name, NVERIFY and NREJECT starting at
                ' 0, a blank CSTATUS and the firm number, taken only from rows whose status is
                ' 'I'.
                Case "Normal Brokerage"
                    lcsql = "SELECT TBLCCMBROKMAST.CBROKCODE AS CBROKCODE, TBLCCMBROKMAST.CBROKNAME, 0 AS NVERIFY,0 AS NREJECT,' ' AS CSTATUS,TBLCCMBROKMAST.CFIRMNUMBER AS CFIRMNUMBER  "
                    lcsql = lcsql & " FROM TBLCCMBROKMAST WHERE TBLCCMBROKMAST.CSTATUS='I' "
                    lcsql = lcsql & " order by TBLCCMBROKMAST.CBROKCODE "
                Case "Delivery Brokerage"
                    lcsql = lcsql & "SELECT TBLCCMDELIVERY.CBROKCODE  AS CBROKCODE , TBLCCMDELIVERY.CBROKNAME,  0 AS NVERIFY,0 AS NREJECT,' ' AS CSTATUS ,TBLCCMDELIVERY.CFIRMNUMBER AS CFIRMNUMBER  "
                    lcsql = lcsql & " FROM TBLCCMDELIVERY WHERE TBLCCMDELIVERY.CSTATUS='I' "
                    lcsql = lcsql & " order by TBLCCMDELIVERY.CBROKCODE "
                ' This branch has no ORDER BY, so rows arrive in whatever order the database
                ' returns them.
                Case "Consolidated Scrip Brokerage"
                    lcsql = lcsql & " select tblccmscripconsbrok.CBROKCODE as CBROKCODE,TBLCCMSCRIPCONSBROK.CBROKNAME ,  0 AS NVERIFY,0 AS NREJECT,' ' AS CSTATUS,TBLCCMSCRIPCONSBROK.CFIRMNUMBER AS CFIRMNUMBER  "
                    lcsql = lcsql & " from tblccmscripconsbrok where tblccmscripconsbrok.cstatus='I' "
                Case "Client Scrip Brokerage"
                    ' Client Scrip adds CCLCODE before CFIRMNUMBER and takes its name column from
                    ' COMPANY over a database link, joined on scrip code and firm number.
                    lcsql = lcsql & " select TBLCCMCLSCMAST.CSCRIPCODE AS CBROKCODE,COMPANY.FIBSACCT AS CBROKNAME,  0 AS NVERIFY,0 AS NREJECT,' ' AS CSTATUS, TBLCCMCLSCMAST.CCLICODE AS CCLCODE, TBLCCMCLSCMAST.CFIRMNUMBER AS CFIRMNUMBER  "
                    lcsql = lcsql & " from TBLCCMCLSCMAST, COMPANY@cmldlink  where TBLCCMCLSCMAST.cstatus='I' "
                    lcsql = lcsql & " and TBLCCMCLSCMAST.CSCRIPCODE=COMPANY.OOWNCODE "
                    lcsql = lcsql & " AND TBLCCMCLSCMAST.CFIRMNUMBER=COMPANY.FIRMNUMBER "
                    lcsql = lcsql & " order by TBLCCMCLSCMAST.CSCRIPCODE "
                Case "Option Writer Brokerage"
                    lcsql = lcsql & " SELECT TBLCCMFOWRITMAST.CBROKCODE AS CBROKCODE, TBLCCMFOWRITMAST.CBROKNAME AS CBROKNAME,  0 AS NVERIFY,0 AS NREJECT,' ' AS CSTATUS,TBLCCMFOWRITMAST.CFIRMNUMBER AS CFIRMNUMBER  "
                    lcsql = lcsql & " FROM TBLCCMFOWRITMAST where TBLCCMFOWRITMAST.cstatus='I' "
                    lcsql = lcsql & " order by TBLCCMFOWRITMAST.CBROKCODE"
                Case "Extra Charges Master"
                    lcsql = lcsql & " SELECT TBLCCMCHARGESMASTER.CCHARGECODE AS CBROKCODE,TBLCCMCHARGESMASTER.CDESCRIPTION AS CBROKNAME ,  0 AS NVERIFY,0 AS NREJECT,' ' AS CSTATUS ,TBLCCMCHARGESMASTER.CFIRMNUMBER AS CFIRMNUMBER  "
                    lcsql = lcsql & " FROM TBLCCMCHARGESMASTER where TBLCCMCHARGESMASTER.cstatus='I' "
                    lcsql = lcsql & " order by TBLCCMCHARGESMASTER.CCHARGECODE "
                Case "Turn Over Brokerage"
                    lcsql = lcsql & " SELECT TBLCCMTURNMAST.CBROKCODE AS CBROKCODE, TBLCCMTURNMAST.CBROKNAME AS CBROKNAME,  0 AS NVERIFY,0 AS NREJECT,' ' AS CSTATUS,TBLCCMTURNMAST.CFIRMNUMBER AS CFIRMNUMBER  "
                    lcsql = lcsql & " from TBLCCMTURNMAST where TBLCCMTURNMAST.cstatus='I' "
                    lcsql = lcsql & " order by TBLCCMTURNMAST.CBROKCODE"
                Case "Terminal Brokerage"
                    lcsql = lcsql & " SELECT TBLCCMTERMBROKMAST.CBROKCODE AS ""CBROKCODE"",TBLCCMTERMBROKMAST.CTERMINAL AS CBROKNAME,  0 AS NVERIFY,0 AS NREJECT,' ' AS CSTATUS,TBLCCMTERMBROKMAST.CFIRMNUMBER AS CFIRMNUMBER  "
                    lcsql = lcsql & " FROM TBLCCMTERMBROKMAST where TBLCCMTERMBROKMAST.cstatus='I' "
                    lcsql = lcsql & " order by TBLCCMTERMBROKMAST.CBROKCODE "
                Case "Carry Forward Brokerage"
                    lcsql = lcsql & " SELECT TBLCCMCARRYFWDBROKMAST.CBROKCODE AS ""CBROKCODE"",TBLCCMCARRYFWDBROKMAST.CBROKNAME AS CBROKNAME,  0 AS NVERIFY,0 AS NREJECT,' ' AS CSTATUS,TBLCCMCARRYFWDBROKMAST.CFIRMNUMBER AS CFIRMNUMBER  "
                    lcsql = lcsql & " FROM TBLCCMCARRYFWDBROKMAST WHERE TBLCCMCARRYFWDBROKMAST.CSTATUS='I' "
                    lcsql = lcsql & " order by TBLCCMCARRYFWDBROKMAST.CBROKCODE "
            End Select
            ' When LD_DataTable returns Nothing, the grid and buttons are left as they were. An
            ' empty table goes to the no-data branch below.
            loDs = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcErr)
            If Not (loDs Is Nothing) Then
                If loDs.Rows.Count > 0 Then
                    grConVerifyBrokerage.DataSource = loDs.DefaultView
                    With grVwVerifyBrokerage
                        .ShowFindPanel()
                        .OptionsMenu.EnableColumnMenu = True
                        .OptionsCustomization.AllowColumnMoving = False
                        .OptionsCustomization.AllowSort = True
                        .OptionsCustomization.AllowFilter = True
                        .OptionsCustomization.AllowGroup = True
                        ' Column indexes follow the SELECT order: 0 code, 1 name, 2 NVERIFY, 3
                        ' NREJECT, 4 CSTATUS, then 5 CCLCODE and 6 CFIRMNUMBER for Client Scrip,
                        ' or 5 CFIRMNUMBER for the rest. Client Scrip shows CSTATUS read-only at
                        ' position 2, the client code at 3 and the tick box at 4. The others hide
                        ' CSTATUS and show the firm number at 2 and the tick box at 3. Reordering
                        ' a select list means changing these indexes.
                        If lecytevo.EditValue = "Client Scrip Brokerage" Then
                            .Columns(0).Width = 75
                            .Columns(1).Width = 100
                            .Columns(2).Width = 50
                            .Columns(2).VisibleIndex = 4
                            .Columns(4).Visible = True
                            .Columns(4).OptionsColumn.AllowEdit = False
                            .Columns(4).VisibleIndex = 2
                            .Columns(4).Width = 100
                            .Columns(5).VisibleIndex = 3
                            .Columns(5).Width = 75
                        Else
                            .Columns(4).Visible = False
                            .Columns(5).VisibleIndex = 2
                            .Columns(2).VisibleIndex = 3
                            .Columns(0).Width = 100
                            .Columns(1).Width = 120
                            .Columns(2).Width = 82
                            .Columns(5).Width = 88
                        End If

                        ' Every column gets a checked-list filter popup, alongside the auto-filter
                        ' row turned on below.
                        For nRow = 0 To .Columns.Count - 1
                            .Columns(nRow).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                        Next

                        .OptionsSelection.MultiSelect = True
                        .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
                        .OptionsView.ShowAutoFilterRow = True
                        .FocusedRowHandle = -999997
                    End With
                    lblText1.Text = "Total Records  : " & grVwVerifyBrokerage.RowCount
                    ' A fresh load starts with no verified rows. Save becomes the only active
                    ' button, so Exit stays unavailable until an update succeeds or Escape clears
                    ' the form.
                    mncount = 0
                    lblText2.Text = "Records Verified : "
                    cmdSave.Enabled = True
                    cmdRefresh.Enabled = False
                    cmdExit.Enabled = False
                    cmdExcel.Enabled = False
                Else
                    ' mCucat is empty on a first refresh or after a clear, so the user is told
                    ' there is nothing to verify. After an update it is "U", and an empty result
                    ' only clears the grid.
                    If mCucat = "" Then
                        XtraMessageBox.Show("No Data For Verification", "ZENSATRO - " & Me.Text)
                        grConVerifyBrokerage.DataSource = Nothing 'resetting griddata to null
                        Exit Sub
                    Else
                        grConVerifyBrokerage.DataSource = Nothing
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            WaitForm.Instance("Loading...", Nothing) = False
        End Try
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim lcReply, csvData As String
        Dim Verified_withcheck As Boolean = False
        Dim nRow As Integer = 0


        ' CloseEditor commits a tick still being edited in the focused cell, so the checks below
        ' see it.
        grVwVerifyBrokerage.CloseEditor()
        ' RowCount is the number of rows the view currently shows, so an active filter limits both
        ' these checks and the rows written to the CSV.
        If grVwVerifyBrokerage.RowCount = 0 Then
            XtraMessageBox.Show("No Details Found", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        ' Save needs at least one row with NVERIFY or NREJECT equal to 1. NREJECT is scanned only
        ' when no row is verified.
        For nRow = 0 To grVwVerifyBrokerage.RowCount - 1
            If grVwVerifyBrokerage.GetRowCellValue(nRow, "NVERIFY") = 1 Then
                Verified_withcheck = True
            End If
        Next
        If Verified_withcheck = False Then
            For nRow = 0 To grVwVerifyBrokerage.RowCount - 1
                If grVwVerifyBrokerage.GetRowCellValue(nRow, "NREJECT") = 1 Then
                    Verified_withcheck = True
                End If
            Next
            If Verified_withcheck = False Then
                XtraMessageBox.Show("No Records to save", "ZENSATRO - " + Me.Text)
                Exit Sub
            End If
        End If

        Call ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, frmMenu.mnuBrokslabverify)
        ' Passing False overwrites any earlier file of the same name instead of appending to it.
        Dim writer As New StreamWriter(gcLocalOutPutFolder + "\" + lcFilename, False, System.Text.Encoding.Default)
        csvData = ""
        ' Every row becomes seven fields in a fixed order, each followed by a comma: code, name,
        ' NVERIFY, CSTATUS, client code, firm number, NREJECT. Other types write a single space in
        ' the client-code slot, so the firm number and NREJECT stay in columns six and seven. For
        ' example, a verified non-client row B01, Slab A, firm 01 gives "B01,Slab A,1,V, ,01,0,".
        If lecytevo.EditValue = "Client Scrip Brokerage" Then
            For nRow = 0 To grVwVerifyBrokerage.RowCount - 1
                csvData = "" 'Bug Id:16510:The value column details are being skipped and the data is being mapped in to next csv column 
                csvData = csvData + grVwVerifyBrokerage.GetRowCellValue(nRow, "CBROKCODE").ToString.Trim() + ","
                csvData = csvData + grVwVerifyBrokerage.GetRowCellValue(nRow, "CBROKNAME").ToString.Trim() + ","
                csvData = csvData + grVwVerifyBrokerage.GetRowCellValue(nRow, "NVERIFY").ToString.Trim() + ","
                csvData = csvData + grVwVerifyBrokerage.GetRowCellValue(nRow, "CSTATUS").ToString.Trim() + ","
                csvData = csvData + grVwVerifyBrokerage.GetRowCellValue(nRow, "CCLCODE").ToString.Trim() + ","
                csvData = csvData + grVwVerifyBrokerage.GetRowCellValue(nRow, "CFIRMNUMBER").ToString.Trim() + ","
                csvData = csvData + grVwVerifyBrokerage.GetRowCellValue(nRow, "NREJECT").ToString.Trim() + ","
                writer.WriteLine(csvData)
                csvData = ""
            Next
        Else
            For nRow = 0 To grVwVerifyBrokerage.RowCount - 1
                csvData = "" 'Bug Id:16510:The value column details are being skipped and the data is being mapped in to next csv column 
                csvData = csvData + grVwVerifyBrokerage.GetRowCellValue(nRow, "CBROKCODE").ToString.Trim() + ","
                csvData = csvData + grVwVerifyBrokerage.GetRowCellValue(nRow, "CBROKNAME").ToString.Trim() + ","
                csvData = csvData + grVwVerifyBrokerage.GetRowCellValue(nRow, "NVERIFY").ToString.Trim() + ","
                csvData = csvData + grVwVerifyBrokerage.GetRowCellValue(nRow, "CSTATUS").ToString.Trim() + ","
                csvData = csvData + " ,"
                csvData = csvData + grVwVerifyBrokerage.GetRowCellValue(nRow, "CFIRMNUMBER").ToString.Trim() + ","
                csvData = csvData + grVwVerifyBrokerage.GetRowCellValue(nRow, "NREJECT").ToString.Trim() + ","
                writer.WriteLine(csvData)
                csvData = ""
            Next
        End If
        'End Bug Id:16510:The value column details are being skipped and the data is being mapped in to next csv column
        writer.WriteLine(",,,,")
        ' A closing line of four commas follows the data rows. The writer is then closed so the
        ' file is complete before it is sent.
        writer.Close()
        ' If Ftptransfer returns False, the save stops here. The CSV stays on disk, but no update
        ' prompt appears and the procedure is not run.
        If Not (Ftptransfer(gcLocalOutPutFolder, "\" + lcFilename)) Then
            Exit Sub
        End If
        'ftp code ends here

        lcReply = XtraMessageBox.Show("Do You Want To Update", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel)
        ' Only Yes runs the procedure. No and Cancel leave the grid and buttons as they are, so
        ' the user can save again.
        If lcReply = DialogResult.Yes Then
            mCucat = "U"
            Dim oResult As String
            Try

                Dim lcCmd As New ArrayList
                With lcCmd
                    .Add("oresult¥O¥C¥")
                    .Add("icuact¥I¥C¥" + mCucat)
                    .Add("icverifier¥I¥C¥" + gcUserId)
                    .Add("icoption¥I¥C¥" & lecytevo.EditValue)
                    .Add("icfilename¥I¥C¥" + lcFilename)
                    .Add("icfiledir¥I¥C¥" + gcOutputfolder)
                End With
                oResult = LD_ExecProcedure("ZENSATRO.SP_BROKERAGEVERIFY", lcCmd, gcUserId, gcUserPass, gcDataString(0), 1)
                ' A result starting with "99" counts as success, and in both cases the text after
                ' those two characters is shown. On failure the buttons stay as they are, so Save
                ' can be tried again.
                If oResult.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(oResult.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(oResult.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                ' After success, Save is disabled and Refresh, Exit and Excel are re-enabled, then
                ' the grid is reloaded. The reload returns only rows still in status 'I', and an
                ' empty result now clears the grid without a message because mCucat is "U".
                cmdSave.Enabled = False
                cmdRefresh.Enabled = True
                cmdExit.Enabled = True
                cmdExcel.Enabled = True
                cmdRefresh_Click(sender, e)
            Catch ex As Exception
                FileClose(1)
                CatchOperations(ex, Me)
            End Try
        End If
    End Sub

    Private Sub nchkVerifyAllRecords_Click(sender As Object, e As EventArgs) Handles nchkVerifyAllRecords.Click
        ' With no rows loaded, the box is reset to unchecked and no row changes.
        If grVwVerifyBrokerage.RowCount = 0 Then
            XtraMessageBox.Show("No Details Found", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            nchkVerifyAllRecords.Checked = False
        Else
            ' mncount is rebuilt from zero as the rows are set, so afterwards it is either 0 or
            ' RowCount. NREJECT is left untouched here, unlike in RepVerify_CheckStateChanged.
            mncount = 0
            With grVwVerifyBrokerage
                If nchkVerifyAllRecords.Checked = True Then
                    For n As Long = 0 To grVwVerifyBrokerage.RowCount - 1
                        .SetRowCellValue(n, "NVERIFY", 0)
                        .SetRowCellValue(n, "CSTATUS", "")
                    Next
                Else
                    For n As Long = 0 To grVwVerifyBrokerage.RowCount - 1
                        .SetRowCellValue(n, "NVERIFY", 1)
                        .SetRowCellValue(n, "CSTATUS", "V")
                        mncount = mncount + 1
                    Next
                End If
            End With
        End If
        lblText2.Text = "Records Verified : " & mncount
        moClientVerify.AcceptChanges()
        grVwVerifyBrokerage.RefreshData()
    End Sub

    Private Sub Create_ExcelFile()
        Try

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then empties the grid, blanks both counts, leaves only Exit enabled
    ''' and empties mCucat, so a later empty refresh shows the no-data message again. Focus returns
    ''' to lecytevo, whose Validated handler re-enables Refresh when the user leaves it.
    ''' </summary>
    Private Sub Clearform()
        Try

            If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                nchkVerifyAllRecords.Enabled = True
                nchkVerifyAllRecords.CheckState = CheckState.Unchecked
                grConVerifyBrokerage.DataSource = Nothing 'resetting griddata to null
                mCucat = ""
                cmdRefresh.Enabled = False
                cmdSave.Enabled = False
                cmdExcel.Enabled = False
                cmdExit.Enabled = True
                mncount = 0
                lblText2.Text = "Records Verified : "
                lblText1.Text = "Total Records  : "
                lecytevo.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    Private Sub RepVerify_CheckStateChanged(sender As Object, e As EventArgs) Handles RepVerify.CheckStateChanged
        Dim lnRow As Integer

        Try
            ' Toggles the focused row based on the value its NVERIFY cell holds. A 1 becomes 0
            ' with a blank status; anything else becomes 1 with status "V". Either way NREJECT is
            ' set to 0 and mncount moves by one, so with mncount 3, ticking an unticked row shows
            ' 4. Negative handles, such as the auto-filter row, are not data rows and are left
            ' alone.
            lnRow = grVwVerifyBrokerage.FocusedRowHandle
            With grVwVerifyBrokerage
                If lnRow >= 0 Then
                    If .GetRowCellValue(lnRow, "NVERIFY") = 1 Then
                        .SetRowCellValue(lnRow, "NVERIFY", 0)
                        .SetRowCellValue(lnRow, "CSTATUS", "")
                        .SetRowCellValue(lnRow, "NREJECT", 0)
                        mncount = mncount - 1
                    Else
                        .SetRowCellValue(lnRow, "NVERIFY", 1)
                        .SetRowCellValue(lnRow, "CSTATUS", "V")
                        .SetRowCellValue(lnRow, "NREJECT", 0)
                        mncount = mncount + 1
                    End If
                    lblRecordsVerified.Text = mncount
                    lblText2.Text = "Records Verified : " & mncount
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub lecytevo_HandleCreated(sender As Object, e As EventArgs) Handles lecytevo.HandleCreated
        Dim lcsql As String = ""
        Dim lcErr As String = ""
        Try

            With lecytevo
                ' Runs only while the lookup has no data source, so a recreated handle does not
                ' query again. The nine labels come from a union over dual and must match the Case
                ' labels in cmdRefresh_Click and grVwVerifyBrokerage_DoubleClick.
                If .Properties.DataSource Is Nothing Then
                    lcsql = ""
                    lcsql = lcsql & "Select 'Normal Brokerage' as ""Brokname"" from dual union all select 'Client Scrip Brokerage' as ""Brokname"" from dual union all "
                    lcsql = lcsql & "Select 'Consolidated Scrip Brokerage' as ""Brokname"" from dual union all select 'Delivery Brokerage' as ""Brokname"" from dual union all "
                    lcsql = lcsql & "Select 'Carry Forward Brokerage' as ""Brokname"" from dual union all select 'Turn Over Brokerage' as ""Brokname"" from dual union all "
                    lcsql = lcsql & "Select 'Option Writer Brokerage' as ""Brokname"" from dual union all select 'Terminal Brokerage' as ""Brokname"" from dual union all "
                    lcsql = lcsql & "Select 'Extra Charges Master' as ""Brokname"" from dual"
                    ' If LD_DataTable returns Nothing, DefaultView throws and the error goes to
                    ' CatchOperations, leaving the lookup without a source.
                    .Properties.DataSource = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcErr).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Brokname", 20, "Broke Name"))
                    End If
                    ' Display and value member are the same column, so EditValue is the label text
                    ' that the Select Case blocks compare.
                    .Properties.DisplayMember = "Brokname"
                    .Properties.ValueMember = "Brokname"
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub lecytevo_Validated(sender As Object, e As EventArgs) Handles lecytevo.Validated
        Try
            ' A missing or blank choice shows a message and puts focus back on the lookup. Any
            ' non-blank value enables Refresh.
            If lecytevo.EditValue IsNot Nothing Then
                If lecytevo.EditValue.ToString.Trim = "" Then
                    XtraMessageBox.Show("Select Brokerage type", "ZENSATRO - " + Me.Text)
                    lecytevo.Focus()
                Else
                    cmdRefresh.Enabled = True
                End If
            Else
                XtraMessageBox.Show("Select Brokerage type", "ZENSATRO - " + Me.Text)
                lecytevo.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    Private Sub FrmBrokerageSlabverify_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' Only a maximised form pushes the menu's logo controls back. Other size changes leave
        ' them where they are.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        End If
    End Sub

    Private Sub grVwVerifyBrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grVwVerifyBrokerage.DoubleClick
        ' Nothing happens on an empty grid or when the double-click lands outside the code column.
        If grVwVerifyBrokerage.RowCount = 0 Then
            Exit Sub
        End If
        Try

            If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKCODE" Then

                ' Each case sets the shared flags mbCalledFromClient and
                ' mbCalledFrombrokslabverify and puts the row's firm number in pcLDFirmcode before
                ' creating the matching detail form. That form is shown modeless, so this form
                ' stays open. Client Scrip also passes CCLCODE, which only its query returns.
                Select Case lecytevo.EditValue
                    Case "Normal Brokerage"
                        If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKCODE" Then
                            mbCalledFromClient = True
                            mbCalledFrombrokslabverify = True
                            pcLDFirmcode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CFIRMNUMBER")
                            Dim lcCode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKCODE")
                            Dim frmDisplayJobBroks As New frmDisplayJobBrok(lcCode)
                            frmDisplayJobBroks.Show()
                        End If
                    Case "Delivery Brokerage"
                        If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKCODE" Then
                            mbCalledFromClient = True
                            mbCalledFrombrokslabverify = True
                            pcLDFirmcode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CFIRMNUMBER")
                            Dim lcCode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKCODE")
                            Dim frmdisplaydelbroks As New frmDisplayDelbrok(lcCode)
                            frmdisplaydelbroks.Show()
                        End If
                    Case "Consolidated Scrip Brokerage"
                        If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKCODE" Then
                            mbCalledFromClient = True
                            mbCalledFrombrokslabverify = True
                            Dim lcCode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKCODE")
                            pcLDFirmcode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CFIRMNUMBER")
                            Dim frmDisplayConScripBroks As New frmDisplayConScripBrok(lcCode)
                            frmDisplayConScripBroks.Show()
                        End If
                    Case "Client Scrip Brokerage"
                        If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKCODE" Then
                            mbCalledFromClient = True
                            mbCalledFrombrokslabverify = True
                            pcLDFirmcode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CFIRMNUMBER")
                            Dim lcCode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKCODE")
                            Dim lcCode1 = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CCLCODE")
                            Dim frmDisplayClScripBroks As New frmDisplayClScripBrok(lcCode, lcCode1)
                            frmDisplayClScripBroks.Show()
                        End If
                    Case "Option Writer Brokerage"
                        If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKCODE" Then
                            mbCalledFromClient = True
                            mbCalledFrombrokslabverify = True
                            Dim lcCode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKCODE")
                            pcLDFirmcode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CFIRMNUMBER")
                            Dim frmDisplayOptionBroks As New frmDisplayOptionBrok(lcCode)
                            frmDisplayOptionBroks.Show()
                        End If
                    Case "Extra Charges Master"
                        If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKCODE" Then
                            mbCalledFromClient = True
                            mbCalledFrombrokslabverify = True
                            Dim lcCode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKCODE")
                            pcLDFirmcode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CFIRMNUMBER")
                            Dim frmLanbeDexExtraCharges As New frmLanbeDexExtracharge(lcCode)
                            frmLanbeDexExtraCharges.Show()
                        End If
                    Case "Turn Over Brokerage"
                        If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKCODE" Then
                            mbCalledFromClient = True
                            mbCalledFrombrokslabverify = True
                            Dim lcCode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKCODE")
                            pcLDFirmcode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CFIRMNUMBER")
                            Dim frmDisplayTurnovers As New frmDisplayTurnover(lcCode)
                            frmDisplayTurnovers.Show()
                        End If
                    Case "Terminal Brokerage"
                        If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKCODE" Then
                            mbCalledFromClient = True
                            mbCalledFrombrokslabverify = True
                            Dim lcCode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKCODE")
                            pcLDFirmcode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CFIRMNUMBER")
                            Dim frmDisplayTerminalBroks As New frmDisplayTerminalBrok(pcLDFirmcode)
                            frmDisplayTerminalBroks.Show()
                        End If
                    Case "Carry Forward Brokerage"
                        If grVwVerifyBrokerage.FocusedColumn.FieldName = "CBROKCODE" Then
                            mbCalledFromClient = True
                            mbCalledFrombrokslabverify = True
                            Dim lcCode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CBROKCODE")
                            pcLDFirmcode = grVwVerifyBrokerage.GetRowCellValue(grVwVerifyBrokerage.FocusedRowHandle, "CFIRMNUMBER")
                            Dim frmDisplayCarrybroks As New frmDisplayCarrybrok(lcCode)
                            frmDisplayCarrybroks.Show()
                        End If
                End Select

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
End Class

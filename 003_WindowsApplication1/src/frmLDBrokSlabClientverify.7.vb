Option Compare Text
Imports CCMDataAccessLayer.ModDataCall
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors

Public Class frmLDBrokSlabClientverify
    ''' <summary>
    ''' Connection helper whose LD_DataReader feeds the family list; cmdExit sets it to Nothing just
    ''' before closing.
    ''' </summary>
    Private moLdconn As LDconnection
    Private moLdcommFunc As LDcommonFunctions
    ''' <summary>
    ''' Set only by cmdExit after the user confirms; FormClosing cancels every close request while
    ''' it is False.
    ''' </summary>
    Private IsExiting As Boolean 'flag to decide when and when not to exit
    Private moClientVerify As DataTable
    Private moLDBackOffice As DataTable
    Private moCDSL As DataTable
    Private moNSDL As DataTable
    ''' <summary>
    ''' Empty until a save sets it to "U". It is sent as the icuact procedure parameter, and
    ''' cmdRefresh_Click uses it to skip the no-data message when an empty reload follows a save.
    ''' Clearform resets it to empty.
    ''' </summary>
    Private mCucat As String
    ''' <summary>
    ''' Count of rows currently marked in the NVERIFY column, shown in the verified/transmitted
    ''' label. The per-row toggle and the mark-all handler keep it in step, and Clearform resets it.
    ''' </summary>
    Public mncount As Integer
    ''' <summary>
    ''' Mode switch set by the caller before the form loads. Only "Verify" selects verification,
    ''' compared without case because of Option Compare Text; any other value, including Nothing,
    ''' selects transmission.
    ''' </summary>
    Public mcOption As String
    ''' <summary>
    ''' Fixed CSV name. Each save overwrites the same file in the local output folder, uploads it,
    ''' and passes the same name to the stored procedure.
    ''' </summary>
    Private lcFilename As String
    ''' <summary>
    ''' Creates the helpers and empty tables, then shows the wait form before InitializeComponent,
    ''' so it stays up while the designer controls are built; the Load handler hides it again at its
    ''' end.
    ''' </summary>
    Public Sub New()
        '*********************************************************************************
        '   Purpose     : For Initializing  Variables
        '   Parameters  : None
        '   Date        : 26/05/2008
        '*********************************************************************************
        moLdconn = New LDconnection
        moLdcommFunc = New LDcommonFunctions

        ''Set IsExiting to false since we do not want to exit from the application
        IsExiting = False
        moClientVerify = New DataTable
        moLDBackOffice = New DataTable
        moCDSL = New DataTable
        moNSDL = New DataTable
        lcFilename = "Clientbrokerageverify.csv"
        WaitForm.Instance("Loading...", Me) = True
        Me.InitializeComponent()
    End Sub
    ''' <summary>
    ''' Cancels every close request, including the title-bar close button, unless cmdExit has
    ''' already set IsExiting; only in that case does SetWorkingSet run.
    ''' </summary>
    Private Sub frmLDBrokSlabClientverify_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '*********************************************************************************
        '   Purpose     : Form Closing.
        '   Parameters  : e 
        '   Date        : 26/05/2008
        '*********************************************************************************
        ''Check if IsExiting field is true
        If IsExiting = False Then
            ''Set e.Cancel to true (This will prevent the user
            ''form from exiting)
            e.Cancel = True
        Else
            SetWorkingSet()
        End If

    End Sub
    ''' <summary>
    ''' Escape asks to clear the form. Ctrl with R, S, E or X (key values 82, 83, 69 and 88) presses
    ''' Refresh, Save, Excel or Exit in turn, so each shortcut goes through the same handler as the
    ''' button.
    ''' </summary>
    Private Sub frmLDBrokSlabClientverify_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' ******************************************************************************
        '   Purpose : Handles all key events
        ' ******************************************************************************
        Try
            If e.KeyCode = Keys.Escape Then
                Clearform()
                Exit Sub
            End If
            If e.Control Then
                If e.KeyValue = 82 Then
                    cmdRefresh.PerformClick()
                    Exit Sub
                ElseIf e.KeyValue = 83 Then
                    cmdSave.PerformClick()
                    Exit Sub
                ElseIf e.KeyValue = 69 Then
                    cmdExcel.PerformClick()
                    Exit Sub
                ElseIf e.KeyValue = 88 Then
                    cmdExit.PerformClick()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the menu item for the current mode; ActionAudit records it with each refresh, save
    ''' and exit.
    ''' </summary>
    Private Function GetMenu() As Object
        If mcOption = "Verify" Then
            Return frmMenu.mnuclverifyforbrokmodification
        Else
            Return frmMenu.mnucltransmitbrokmodification
        End If
    End Function
    ''' <summary>
    ''' Places the form at the top-left and pushes the menu window's logo controls behind it. It
    ''' then configures the verify check editor, sets both dates to the system date, and disables
    ''' the action buttons until a to-date is validated. Transmit mode hides the detail tabs and
    ''' shrinks the form to the main grid.
    ''' </summary>
    Private Sub frmLDBrokSlabClientverify_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        '*********************************************************************************
        '   Purpose     : Form Load. To initialise 
        '   Parameters  : sender, e
        '   Date        : 26/05/2008
        '*********************************************************************************
        Try

            Me.Top = 0
            Me.Left = 0
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .PnlApexMoto.SendToBack()
                .lblapexMoto.SendToBack()
            End With

            Me.BringToFront()

            ' The NVERIFY check editor stores 1 for checked and 0 for unchecked, grayed or null.
            ' These match the 0/1 integers that cmdRefresh_Click selects and the value 1 that Save
            ' tests for.
            With Me.RepVerify
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = 0
                .NullText = 0D

            End With

            ' Both pickers start on the system date, so the first refresh covers a single day.
            ddpfromdt.DateTime = gcSystemdate.Date
            ddptodt.DateTime = gcSystemdate.Date
            ' Refresh stays disabled until ddptodt_Validated sees a non-empty to-date.
            cmdRefresh.Enabled = False
            cmdSave.Enabled = False
            cmdExcel.Enabled = False
            If mcOption = "Verify" Then
                Text = "Modified Brokerage Client Verification"
            Else
                Text = "Modified Brokerage Client Transmission"
                ' With no detail tabs, the height drops by the tab height less 10; a 300-pixel tab
                ' control removes 290 pixels. The width is then fitted to the main grid plus 30.
                tabMain.Visible = False
                Me.Height = Me.Height - (tabMain.Height - 10)
                Me.Width = grConBrokVerifyClient.Width + 30
                ' Relabels the check column for transmission; cmdRefresh_Click sets this caption
                ' again on every successful load.
                NVERIFY.Caption = "Transmit"
                nchkVerifyAllRecords.Properties.Caption = "Transmit All Records"
            End If
            ' Entire family starts checked, so the family combo is disabled and refresh queries
            ' skip the family join until the box is cleared.
            chkentirefamily.CheckState = CheckState.Checked
            ccbofamily.Enabled = False
            ' The family list is filled once here and is not reloaded after saves or refreshes.
            GetFamilyRec()
            WaitForm.Instance("Loading...", Nothing) = False


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    Private Sub cmdExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        '********************************************************************************
        '   Purpose     : Printing Excel Format File 
        '   Parameters  : sender, e
        '   Date        : 26/05/2008
        '*********************************************************************************
        Create_ExcelFile()
    End Sub

    ''' <summary>
    ''' Runs only after the user confirms. It sets IsExiting so FormClosing lets the close through,
    ''' re-enables the main menu items (including the entries for both modes of this form), records
    ''' the exit, and drops the connection helper before closing.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        '*********************************************************************************
        '   Purpose     : Closing The Form.
        '   Parameters  : sender, e
        '   Date        : 26/05/2008
        '*********************************************************************************
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuclverifyforbrokmodification.Enabled = True
                .mnucltransmitbrokmodification.Enabled = True

            End With
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, GetMenu)
            moLdconn = Nothing
            Me.Close()
        End If

    End Sub
    Private Sub Create_ExcelFile()
        '*********************************************************************************
        '   Purpose     : Writing Excel File.
        '   Parameters  : 
        '   Date        : 20/06/2008
        '*********************************************************************************
        Dim lnline As Integer
        Try
        Catch ex As Exception
            ' The line number is the number after the first ":line" in the stack trace. Without
            ' line info in the trace, 0 is shown.
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnline = Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value)
                Else
                    lnline = 0
                End If
            Else
                lnline = 0
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnline, "ZENSATRO Error")
        End Try
    End Sub
    ''' <summary>
    ''' After confirmation, returns the form to its post-load state. It unbinds the main grid and
    ''' all five detail grids, clears the save marker and count, and resets the labels. Exit is
    ''' re-enabled here, which is one way out after a grid has been loaded; Refresh stays disabled
    ''' until the to-date is validated again.
    ''' </summary>
    Private Sub Clearform()
        Dim lnLine As Integer
        Try
            If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' The mark-all box is re-enabled and cleared so it starts in step with the zeroed
                ' count.
                nchkVerifyAllRecords.Enabled = True
                nchkVerifyAllRecords.CheckState = System.Windows.Forms.CheckState.Unchecked

                grConBrokVerifyClient.DataSource = Nothing
                grConCarryForward.DataSource = Nothing
                grConJobbing.DataSource = Nothing
                grConTurnOverBrok.DataSource = Nothing
                grConExtraBrok.DataSource = Nothing
                grConDelivery.DataSource = Nothing
                mCucat = ""
                cmdRefresh.Enabled = False
                cmdSave.Enabled = False
                cmdExcel.Enabled = False
                cmdExit.Enabled = True
                mncount = 0
                lblText2.Text = "Records Verified : "
                lblText1.Text = "Total Records  : "

            End If
        Catch ex As Exception
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnLine = Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value)
                Else
                    lnLine = 0
                End If
            Else
                lnLine = 0
            End If
            ' GetCurrentMethod is called inside the catch, so the message names this method next
            ' to the parsed line number.
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnLine, "ZENSATRO Error")

        End Try

    End Sub
    ''' <summary>
    ''' Flips the focused row between marked (NVERIFY 1, CSTATUS "V") and unmarked (0, blank),
    ''' always clears NREJECT, and moves mncount by one. It reads the stored cell value rather than
    ''' the editor state, so each call toggles whatever way the check box changed. Group and other
    ''' special rows have negative handles and are left alone.
    ''' </summary>
    Private Sub RepVerify_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim lnline As Integer
        Dim lnHandle As Integer

        Try

            lnHandle = grVwBrokVerifyClient.FocusedRowHandle
            With grVwBrokVerifyClient
                If lnHandle >= 0 Then

                    ' The cell comes back as Object and is compared with 1 by value, so a decimal
                    ' 1 from the editor and an integer 1 from the query both count as marked.
                    If .GetRowCellValue(lnHandle, "NVERIFY") = 1 Then
                        .SetRowCellValue(lnHandle, "NVERIFY", 0)
                        .SetRowCellValue(lnHandle, "CSTATUS", "")
                        .SetRowCellValue(lnHandle, "NREJECT", 0)
                        mncount -= 1
                    Else
                        .SetRowCellValue(lnHandle, "NVERIFY", 1)
                        .SetRowCellValue(lnHandle, "CSTATUS", "V")
                        .SetRowCellValue(lnHandle, "NREJECT", 0)
                        mncount += 1
                    End If

                    ' lblRecordsVerified gets the bare count, while lblText2 carries the
                    ' mode-specific caption; both show the same mncount.
                    lblRecordsVerified.Text = mncount
                    If mcOption = "Verify" Then
                        lblText2.Text = "Records Verified : " & mncount
                    Else
                        lblText2.Text = "Records Transmitted : " & mncount
                    End If
                End If
            End With

        Catch ex As Exception

            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnline = Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value)
                Else
                    lnline = 0
                End If
            Else
                lnline = 0
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnline, "ZENSATRO Error")
        End Try
    End Sub

    ''' <summary>
    ''' On maximize, the menu's logo controls are pushed back again so they do not cover this form.
    ''' </summary>
    Private Sub frmLDBrokSlabClientverify_SizeChanged(sender As Object, e As System.EventArgs) Handles MyBase.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Marks or clears every row at once and recomputes mncount from scratch. If the box reads as
    ''' checked when this runs, every row gets NVERIFY 0 with a blank status and the count stays 0.
    ''' Otherwise every row gets 1 and "V", and the count equals RowCount; for example, 40 rows give
    ''' "Records Verified : 40". NREJECT is left untouched. With an empty grid, the box is forced
    ''' unchecked and the label is rewritten with the existing count.
    ''' </summary>
    Private Sub nchkVerifyAllRecords_Click(sender As System.Object, e As System.EventArgs) Handles nchkVerifyAllRecords.Click
        Dim lnRow As Long
        If grVwBrokVerifyClient.RowCount = 0 Then
            XtraMessageBox.Show("No Details Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            nchkVerifyAllRecords.Checked = False
        Else
            mncount = 0
            With grVwBrokVerifyClient
                If nchkVerifyAllRecords.Checked = True Then
                    ' Rows 0 to RowCount - 1 of the view are addressed by row handle.
                    For lnRow = 0 To .RowCount - 1
                        .SetRowCellValue(lnRow, "NVERIFY", 0)
                        .SetRowCellValue(lnRow, "CSTATUS", "")
                    Next
                Else
                    For lnRow = 0 To .RowCount - 1
                        .SetRowCellValue(lnRow, "NVERIFY", 1)
                        .SetRowCellValue(lnRow, "CSTATUS", "V")
                        mncount += 1

                    Next
                End If
            End With
        End If

        If mcOption = "Verify" Then
            lblText2.Text = "Records Verified : " & mncount
        Else
            lblText2.Text = "Records Transmitted : " & mncount
        End If
        moClientVerify.AcceptChanges()
        ' RefreshData redraws the grid so the new check states appear at once.
        grVwBrokVerifyClient.RefreshData()

    End Sub
    ''' <summary>
    ''' Commits the open cell edit and requires at least one row with NVERIFY 1. After a Yes, it
    ''' writes every row to the CSV, uploads the file, and runs the mode's stored procedure with the
    ''' file name and folder. A result starting with "99" counts as success and triggers a refresh;
    ''' any other result is shown and leaves Save enabled for another try. No and Cancel both return
    ''' without writing anything.
    ''' </summary>
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        Dim lnline As Integer
        Dim lnVerify As Integer = 0
        Dim lcChoice As String
        Dim lbVerify As Boolean = False
        Dim lbStr As Boolean = False
        Dim lstr As Integer = 0
        Dim gcUpdstring As String
        Dim lnrw As Integer = 0
        ' CloseEditor pushes a pending check-box edit into the row, so the scan below sees it.
        grVwBrokVerifyClient.CloseEditor()
        If grVwBrokVerifyClient.RowCount = 0 Then
            XtraMessageBox.Show("No Details Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        Else
            For lnVerify = 0 To grVwBrokVerifyClient.RowCount - 1
                ' A single marked row is enough to continue.
                If grVwBrokVerifyClient.GetRowCellValue(lnVerify, "NVERIFY") = 1 Then
                    lbVerify = True
                End If
            Next
            If lbVerify = False Then
                XtraMessageBox.Show("No Records to save", "ZENSATRO - " & Me.Text)
            Else
                lcChoice = XtraMessageBox.Show("Do You Want To Update", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
                ' 6 is the value of DialogResult.Yes; the answer is held in a string and converted
                ' back for this comparison.
                If lcChoice = 6 Then
                    ' The save is recorded in the audit before the file is written, so it is
                    ' logged even if a later step fails.
                    ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.BrokSlabVerify, GetMenu)
                    ' Marks that a save happened, so the refresh after success does not report an
                    ' empty list as missing data.
                    mCucat = "U"
                    ' Overwrites the fixed file in the local output folder (append is False),
                    ' using Encoding.Default.
                    Dim lcStr As New System.IO.StreamWriter(gcLocalOutPutFolder & "\" & lcFilename, False, System.Text.Encoding.Default)
                    Dim lcData As String = ""

                    ' Every row goes to the file, marked or not, so unmarked rows reach the
                    ' procedure with NVERIFY 0.
                    For lnVerify = 0 To grVwBrokVerifyClient.RowCount - 1

                        lcData = ""
                        ' Each line is code, name, NVERIFY, firm, common client number and
                        ' NREJECT, each followed by a comma, for example C1,NAME,1,F1,100,0, with
                        ' nothing quoted.
                        lcData += grVwBrokVerifyClient.GetRowCellValue(lnVerify, "CLDOWNCODE").ToString.Trim & ","

                        lcData += grVwBrokVerifyClient.GetRowCellValue(lnVerify, "CCLIENTNAME").ToString.Trim & ","
                        lcData += grVwBrokVerifyClient.GetRowCellValue(lnVerify, "NVERIFY").ToString.Trim & ","
                        lcData += grVwBrokVerifyClient.GetRowCellValue(lnVerify, "CFIRMNUMBER").ToString.Trim & ","
                        lcData += grVwBrokVerifyClient.GetRowCellValue(lnVerify, "NCOMMONCLIENTNUMBER").ToString.Trim & ","
                        lcData += grVwBrokVerifyClient.GetRowCellValue(lnVerify, "NREJECT").ToString.Trim & ","
                        lcStr.WriteLine(lcData)
                        lcData = ""
                    Next
                    ' A final line of four commas follows the last row.
                    lcStr.WriteLine(",,,,")
                    lcStr.Close()
                Else
                    Exit Sub
                End If
                Try
                    ' A failed upload returns quietly before the procedure runs, leaving the local
                    ' CSV in place.
                    If Ftptransfer(gcLocalOutPutFolder, "\" & lcFilename) = False Then Exit Sub
                    Dim larrinputparam As New ArrayList
                    With larrinputparam

                        ' Each entry packs a parameter name and its fields separated by ¥, with
                        ' the value last. oresult and icoption are sent with no value.
                        .Add("oresult¥O¥C¥")
                        .Add("icuact¥I¥C¥" & mCucat)
                        .Add("icverifier¥I¥C¥" & gcUserId)
                        .Add("icoption¥I¥C¥")
                        .Add("icfilename¥I¥C¥" & lcFilename)
                        ' The procedure receives gcOutputfolder as the directory, not
                        ' gcLocalOutPutFolder where the file was written.
                        .Add("icfiledir¥I¥C¥" & gcOutputfolder)

                    End With
                    Dim strupdateresult As String
                    ' The mode selects the verification or the transmission procedure; both
                    ' receive identical parameters.
                    If mcOption = "Verify" Then
                        strupdateresult = LD_ExecProcedure("ZENSATRO.SP_LDCLBROKERAGEVERIFY", larrinputparam, gcUserId, gcUserPass, gcDataString(0), 1)
                    Else
                        strupdateresult = LD_ExecProcedure("ZENSATRO.SP_LDCLBROKERAGETRANSMIT", larrinputparam, gcUserId, gcUserPass, gcDataString(0), 1)
                    End If

                    ' The first two characters are a status code and the rest is the message. For
                    ' example, "99Updated" shows "Updated" and reloads the grid. A result shorter
                    ' than two characters throws and is reported by the catch below.
                    If strupdateresult.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(strupdateresult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(strupdateresult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        cmdSave.Enabled = False
                        cmdRefresh.Enabled = True
                        cmdExit.Enabled = True
                        cmdExcel.Enabled = True
                        ' Reloading with mCucat set to "U" shows no message if nothing is left. If
                        ' rows remain, the refresh disables Exit again.
                        Call cmdRefresh_Click(sender, e)
                    End If


                Catch ex As Exception
                    FileClose(1)
                    If Regex.IsMatch(ex.StackTrace, ":line") Then
                        If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                            lnline = Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value)
                        Else
                            lnline = 0
                        End If
                    Else
                        lnline = 0
                    End If
                    XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnline, "ZENSATRO Error")
                End Try
            End If
        End If
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Dim lcStr As String
        Dim lcErrStr As String
        Dim lcTable As DataTable
        Dim lcFamily As String
        Dim lcData As String
        Dim lcFamilyStr As String
        Dim lnline As Integer

        Try
            lcStr = ""
            lcErrStr = ""
            lcStr = ""
            ' The refresh is recorded in the audit before the query runs.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, GetMenu)
            ''#############################################################################
            If mcOption = "Verify" Then
                ' Comparing CheckState with False matches Unchecked, so only an unchecked box adds
                ' the join to the family table over the database link and the IN list.
                If chkentirefamily.CheckState = False Then

                    ' Splitdata returns quoted names, each followed by a comma; "A, B" becomes
                    ' 'A','B', and the Substring below drops the last comma to give 'A','B'.
                    lcFamily = Splitdata(ccbofamily.Text)
                    lcStr += "SELECT TBLLDBROKCLMAST.CLDOWNCODE AS ""CLDOWNCODE"", TBLLDBROKCLMAST.CCLIENTNAME AS ""CCLIENTNAME"", "
                    lcStr += " 0 AS ""NVERIFY"",0 as NREJECT, TBLLDBROKCLMAST.CFIRMNUMBER AS CFIRMNUMBER, TBLLDBROKCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER "
                    lcStr += " FROM TBLLDBROKCLMAST,ldfibs@cmldlink "
                    lcStr += "where TBLLDBROKCLMAST.cldowncode=ldfibs.oowncode "
                    lcStr += "and TBLLDBROKCLMAST.cldintcode=ldfibs.code "
                    lcStr &= "and LDFIBS.family IN (" & lcFamily.Substring(0, lcFamily.Length - 1) & ") "
                    lcStr &= "and TBLLDBROKCLMAST.CSTATUS='I' "
                Else
                    lcStr += "SELECT TBLLDBROKCLMAST.CLDOWNCODE AS ""CLDOWNCODE"", TBLLDBROKCLMAST.CCLIENTNAME AS ""CCLIENTNAME"", "
                    lcStr += " 0 AS ""NVERIFY"",0 as NREJECT, TBLLDBROKCLMAST.CFIRMNUMBER AS CFIRMNUMBER, TBLLDBROKCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER "
                    lcStr += " FROM TBLLDBROKCLMAST "
                    lcStr += " where TBLLDBROKCLMAST.CSTATUS='I' "
                End If

                ' The range is applied only when both pickers have text. TO_CHAR followed by
                ' TO_DATE drops the time of day, so both ends are inclusive whole days. The picker
                ' text must be in DD/MM/YYYY form to parse, and any quotes are doubled before
                ' embedding.
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    lcStr &= "AND TO_DATE(TO_CHAR(TBLLDBROKCLMAST.DMODIFIEDDATE,'DD/MM/YYYY'),'DD/MM/YYYY') >= TO_DATE('" & Replace(ddpfromdt.Text, "'", "''") & "','DD/MM/YYYY') "
                    lcStr &= "AND TO_DATE(TO_CHAR(TBLLDBROKCLMAST.DMODIFIEDDATE,'DD/MM/YYYY'),'DD/MM/YYYY') <= TO_DATE('" & Replace(ddptodt.Text, "'", "''") & "','DD/MM/YYYY') "
                End If
            Else
                If chkentirefamily.CheckState = False Then

                    lcFamily = Splitdata(ccbofamily.Text)
                    lcStr += "SELECT TBLLDBROKCLMAST.CLDOWNCODE AS ""CLDOWNCODE"", TBLLDBROKCLMAST.CCLIENTNAME AS ""CCLIENTNAME"", "
                    lcStr += " 0 AS ""NVERIFY"",0 as NREJECT, TBLLDBROKCLMAST.CFIRMNUMBER AS CFIRMNUMBER, TBLLDBROKCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER "
                    lcStr += " FROM TBLLDBROKCLMAST,ldfibs@cmldlink "
                    lcStr += "where TBLLDBROKCLMAST.cldowncode=ldfibs.oowncode "
                    lcStr += "and TBLLDBROKCLMAST.cldintcode=ldfibs.code "
                    lcStr &= "and LDFIBS.family IN (" & lcFamily.Substring(0, lcFamily.Length - 1) & ") "
                    lcStr &= "and TBLLDBROKCLMAST.CSTATUS='V' "
                Else
                    lcStr += "SELECT TBLLDBROKCLMAST.CLDOWNCODE AS ""CLDOWNCODE"", TBLLDBROKCLMAST.CCLIENTNAME AS ""CCLIENTNAME"", "
                    lcStr += " 0 AS ""NVERIFY"",0 as NREJECT, TBLLDBROKCLMAST.CFIRMNUMBER AS CFIRMNUMBER, TBLLDBROKCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER "
                    lcStr += " FROM TBLLDBROKCLMAST "
                    lcStr += " where TBLLDBROKCLMAST.CSTATUS='V' "
                End If

                ' Same inclusive day range, but on DVERIFYDATE rather than DMODIFIEDDATE.
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    lcStr &= "AND TO_DATE(TO_CHAR(TBLLDBROKCLMAST.DVERIFYDATE,'DD/MM/YYYY'),'DD/MM/YYYY') >= TO_DATE('" & Replace(ddpfromdt.Text, "'", "''") & "','DD/MM/YYYY') "
                    lcStr &= "AND TO_DATE(TO_CHAR(TBLLDBROKCLMAST.DVERIFYDATE,'DD/MM/YYYY'),'DD/MM/YYYY') <= TO_DATE('" & Replace(ddptodt.Text, "'", "''") & "','DD/MM/YYYY') "
                End If

            End If
            lcStr += " ORDER BY TBLLDBROKCLMAST.CCLIENTNAME "
            ' LD_DataTable reports problems through lcErrStr, which is not examined here; a
            ' Nothing table leaves the grid and buttons unchanged.
            lcTable = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

            If lcTable IsNot Nothing Then
                If lcTable.Rows.Count > 0 Then
                    grConBrokVerifyClient.DataSource = lcTable.DefaultView
                    With grVwBrokVerifyClient
                        ' The find panel, auto-filter row and multi-row selection are switched on
                        ' each time data is bound, and column moving is turned off.
                        .ShowFindPanel()
                        If mcOption = "Verify" Then
                            NVERIFY.Caption = "Verify"
                        Else
                            NVERIFY.Caption = "Transmit"
                        End If
                        .OptionsMenu.EnableColumnMenu = True
                        .OptionsCustomization.AllowColumnMoving = False

                        .OptionsCustomization.AllowSort = True
                        .OptionsCustomization.AllowFilter = True
                        .OptionsCustomization.AllowGroup = True
                        .OptionsSelection.MultiSelect = True
                        .OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
                        .OptionsView.ShowAutoFilterRow = True
                        .FocusedRowHandle = -999997
                    End With
                    ' Shows the number of rows the view holds right after binding.
                    lblText1.Text = "Total Records  : " & grVwBrokVerifyClient.RowCount
                    ' With data loaded, only Save is enabled. Exit comes back through a successful
                    ' Save, or through Escape and Clearform.
                    cmdSave.Enabled = True
                    cmdRefresh.Enabled = False
                    cmdExit.Enabled = False
                    cmdExcel.Enabled = False
                Else
                    ' An empty result reports no data only when no save has happened since load or
                    ' the last clear; after a save, the grid is cleared silently.
                    If mCucat = "" Then
                        If mcOption = "Verify" Then
                            XtraMessageBox.Show("No Data For Verification", "ZENSATRO - " & Me.Text)
                        Else
                            XtraMessageBox.Show("No Data For Transmission", "ZENSATRO - " & Me.Text)

                        End If
                        grConBrokVerifyClient.DataSource = Nothing
                        Exit Sub
                    Else
                        grConBrokVerifyClient.DataSource = Nothing
                    End If
                End If
            End If

        Catch ex As Exception
            FileClose(1)
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnline = Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value)
                Else
                    lnline = 0
                End If
            Else
                lnline = 0
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnline, "ZENSATRO Error")
        End Try
    End Sub
    ''' <summary>
    ''' Any non-empty to-date enables Refresh and disables Save, Exit and Excel, so changing dates
    ''' after a load forces a new refresh before saving.
    ''' </summary>
    Private Sub ddptodt_Validated(sender As Object, e As System.EventArgs) Handles ddptodt.Validated
        If sender.text <> "" Then
            cmdRefresh.Enabled = True
            cmdSave.Enabled = False
            cmdExit.Enabled = False
            cmdExcel.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Colours the broker-code pair red when the new code is non-blank and differs from the old
    ''' one, and applies the same rule to the validity-date pair. The comparison uses display text,
    ''' so a date rendered differently in the two columns counts as changed. Rows from the second
    ''' half of each detail query show the same code twice and a blank old date, so only their date
    ''' cells turn red, and only when a new date exists.
    ''' </summary>
    Private Sub grVwJobbing_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwJobbing.RowCellStyle
        Dim lcOldBroker As String
        Dim lcNewBroker As String
        Dim lnhandle As Integer
        Dim lcoldValidDate As String
        Dim lcnewValidDate As String
        With grVwJobbing
            If e.Column.FieldName = "Old Brok. Code" Or e.Column.FieldName = "New Brok. Code" Then
                lcOldBroker = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Brok. Code"))
                lcNewBroker = .GetRowCellDisplayText(e.RowHandle, .Columns("New Brok. Code"))
                ' Comparing a string with Nothing treats Nothing as empty, so blank or space-only
                ' new values are never coloured.
                If lcNewBroker.Trim <> Nothing Then
                    lnhandle = e.RowHandle
                    If lcOldBroker <> lcNewBroker Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
            ElseIf e.Column.FieldName = "Old Valid UptoDt" Or e.Column.FieldName = "New Valid UptoDt" Then

                lcoldValidDate = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Valid UptoDt"))
                lcnewValidDate = .GetRowCellDisplayText(e.RowHandle, .Columns("New Valid UptoDt"))
                If lcnewValidDate.Trim <> Nothing Then

                    If lcoldValidDate <> lcnewValidDate Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same colouring rule as the jobbing grid, applied to the delivery grid.
    ''' </summary>
    Private Sub grVwDelivery_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwDelivery.RowCellStyle
        Dim lcOldBroker As String
        Dim lcNewBroker As String

        Dim lcoldValidDate As String
        Dim lcnewValidDate As String
        With grVwDelivery
            If e.Column.FieldName = "Old Brok. Code" Or e.Column.FieldName = "New Brok. Code" Then
                lcOldBroker = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Brok. Code"))
                lcNewBroker = .GetRowCellDisplayText(e.RowHandle, .Columns("New Brok. Code"))
                If lcNewBroker.Trim <> Nothing Then

                    If lcOldBroker <> lcNewBroker Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
            ElseIf e.Column.FieldName = "Old Valid UptoDt" Or e.Column.FieldName = "New Valid UptoDt" Then

                lcoldValidDate = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Valid UptoDt"))
                lcnewValidDate = .GetRowCellDisplayText(e.RowHandle, .Columns("New Valid UptoDt"))
                If lcnewValidDate.Trim <> Nothing Then

                    If lcoldValidDate <> lcnewValidDate Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same colouring rule as the jobbing grid, applied to the extra-charges grid.
    ''' </summary>
    Private Sub grVwExtra_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwExtra.RowCellStyle
        Dim lcOldBroker As String
        Dim lcNewBroker As String

        Dim lcoldValidDate As String
        Dim lcnewValidDate As String
        With grVwExtra
            If e.Column.FieldName = "Old Brok. Code" Or e.Column.FieldName = "New Brok. Code" Then
                lcOldBroker = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Brok. Code"))
                lcNewBroker = .GetRowCellDisplayText(e.RowHandle, .Columns("New Brok. Code"))
                If lcNewBroker.Trim <> Nothing Then

                    If lcOldBroker <> lcNewBroker Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
            ElseIf e.Column.FieldName = "Old Valid UptoDt" Or e.Column.FieldName = "New Valid UptoDt" Then

                lcoldValidDate = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Valid UptoDt"))
                lcnewValidDate = .GetRowCellDisplayText(e.RowHandle, .Columns("New Valid UptoDt"))
                If lcnewValidDate.Trim <> Nothing Then

                    If lcoldValidDate <> lcnewValidDate Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same colouring rule as the jobbing grid, applied to the turnover grid.
    ''' </summary>
    Private Sub grVwTurnOverBrok_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwTurnOverBrok.RowCellStyle
        Dim lcOldBroker As String
        Dim lcNewBroker As String

        Dim lcoldValidDate As String
        Dim lcnewValidDate As String
        With grVwTurnOverBrok
            If e.Column.FieldName = "Old Brok. Code" Or e.Column.FieldName = "New Brok. Code" Then
                lcOldBroker = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Brok. Code"))
                lcNewBroker = .GetRowCellDisplayText(e.RowHandle, .Columns("New Brok. Code"))
                If lcNewBroker.Trim <> Nothing Then

                    If lcOldBroker <> lcNewBroker Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
            ElseIf e.Column.FieldName = "Old Valid UptoDt" Or e.Column.FieldName = "New Valid UptoDt" Then

                lcoldValidDate = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Valid UptoDt"))
                lcnewValidDate = .GetRowCellDisplayText(e.RowHandle, .Columns("New Valid UptoDt"))
                If lcnewValidDate.Trim <> Nothing Then

                    If lcoldValidDate <> lcnewValidDate Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same colouring rule as the jobbing grid, applied to the carry-forward grid.
    ''' </summary>
    Private Sub grVwCarry_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwCarry.RowCellStyle
        Dim lcOldBroker As String
        Dim lcNewBroker As String

        Dim lcoldValidDate As String
        Dim lcnewValidDate As String
        With grVwCarry
            If e.Column.FieldName = "Old Brok. Code" Or e.Column.FieldName = "New Brok. Code" Then
                lcOldBroker = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Brok. Code"))
                lcNewBroker = .GetRowCellDisplayText(e.RowHandle, .Columns("New Brok. Code"))
                If lcNewBroker.Trim <> Nothing Then

                    If lcOldBroker <> lcNewBroker Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
            ElseIf e.Column.FieldName = "Old Valid UptoDt" Or e.Column.FieldName = "New Valid UptoDt" Then

                lcoldValidDate = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Valid UptoDt"))
                lcnewValidDate = .GetRowCellDisplayText(e.RowHandle, .Columns("New Valid UptoDt"))
                If lcnewValidDate.Trim <> Nothing Then

                    If lcoldValidDate <> lcnewValidDate Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Works only in verify mode and only from the client-code column. It loads five read-only tabs
    ''' for the focused client: jobbing, delivery, turnover, extra charges and carry forward. Each
    ''' query unions two sets. The first joins to the back-office slab table by firm, transaction
    ''' number, exchange, book and product, and keeps rows where the broker code or validity date
    ''' differs. The second takes local rows with transaction number 0, showing the new code as the
    ''' old one and a blank old date.
    ''' </summary>
    Private Sub grVwBrokVerifyClient_DoubleClick(sender As System.Object, e As System.EventArgs) Handles grVwBrokVerifyClient.DoubleClick
        If grVwBrokVerifyClient.FocusedColumn.FieldName <> "CLDOWNCODE" Then Exit Sub
        If mcOption = "Transmit" Then Exit Sub
        Dim lcCode As String = Convert.ToString(grVwBrokVerifyClient.GetRowCellValue(grVwBrokVerifyClient.FocusedRowHandle, "CLDOWNCODE"))
        ' The wait dialog appears when created, before the Try, and the Finally block disposes it
        ' whatever happens.
        Dim fm As New DevExpress.Utils.WaitDialogForm("Please Wait", "Importing Brokerage Details for Client " & lcCode)
        Try
            ' Quotes in the client code are doubled before it is embedded in each of the five
            ' queries.
            lcCode = Replace(lcCode, "'", "''")
            Dim lcTable As New DataTable
            Dim lcStr As String = ""
            Dim lcErrstring As String = ""
            Dim lcData As String = ""
            Dim lbcheck As Boolean = False
            lcStr = ""
            ''##############################################################################################################
            ''    Jobbing
            ''##############################################################################################################
            lcStr += "Select temp.cldowncode as ""Client Code"",temp1.cfirmnumber as ""LD Firm  "", "
            lcStr += "temp1.CEXCHCODE As ""Exchange"",temp1.CBOOKTYPE As ""Book Type"", "
            lcStr += "temp2.cproductdescription As ""Product Desc"",temp3.BROKCODE As ""Old Brok. Code"", "
            lcStr += "temp1.CJOBBINGBROKCODE As ""New Brok. Code"", nvl(trim(to_char(temp3.DVALIDUPTO,'dd/MM/yyyy')),' ') As ""Old Valid UptoDt"", "
            lcStr += "temp1.DVALIDUPTO As ""New Valid UptoDt"", temp1.DMODIFIEDDATE as ""Modified Dt."", "
            lcStr += "temp1.CMAKER as ""Modified User"", temp.cmakermachineip as ""Machine IP"" "
            lcStr += "FROM tblldbrokclmast temp,tblstcildcljobbingbrok temp1,ldbo.CLJOBB@cmldlink temp3, "
            lcStr += "ldbo.tblproductinformation@cmldlink temp2 "
            lcStr += "where temp.cldowncode = '" & lcCode & "' and temp.cldintcode = temp3.code "
            lcStr += "and temp.cldowncode = temp1.cldowncode  and temp.cfirmnumber = temp1.cfirmnumber "
            lcStr += "and temp.cfirmnumber = temp3.firmnumber  and temp1.nbroktransactionno=temp3.broktransactionno  "
            lcStr += "and temp1.CEXCHCODE = temp3.EXCHANGE "
            lcStr += "and temp1.CGROUPCODE = temp3.BOOKCODE  and temp1.NPROUCTCODE = temp3.nproductcode "
            lcStr += "and temp1.NPROUCTCODE = temp2.nproductcode and temp1.cfirmnumber = temp2.cfirmnumber "
            ' Only back-office rows whose broker code or validity date differ from the local
            ' values are kept.
            lcStr += "and (temp3.BROKCODE!=temp1.CJOBBINGBROKCODE or temp3.dvalidupto!=temp1.DVALIDUPTO) "

            ' UNION also removes duplicate rows, both between the two halves and within each half.
            lcStr += "union "
            lcStr += "select temp.cldowncode as ""Client Code"", temp1.cfirmnumber as ""LD Firm"", "
            lcStr += "temp1.CEXCHCODE As ""Exchange"", temp1.CBOOKTYPE As ""Book Type"", temp2.cproductdescription As ""Product Desc"", "
            lcStr += "temp1.CJOBBINGBROKCODE As ""Old Brok. Code"", temp1.CJOBBINGBROKCODE As ""New Brok. Code"", ' ' As ""Old Valid UptoDt"", "
            lcStr += "temp1.DVALIDUPTO As ""New Valid UptoDt"",temp1.DMODIFIEDDATE as ""Modified Dt."", temp1.CMAKER as ""Modified User"", "
            lcStr += "temp.cmakermachineip as ""Machine IP"" "
            lcStr += "FROM tblldbrokclmast  temp,tblstcildcljobbingbrok temp1, ldbo.tblproductinformation@cmldlink temp2  "
            lcStr += " where temp.cldowncode= '" & lcCode & "'  "
            lcStr += "and temp.cldowncode = temp1.cldowncode "
            lcStr += "and temp.cfirmnumber = temp1.cfirmnumber "
            ' This half does not join the back-office slab table, so the old code column simply
            ' repeats the new code.
            lcStr += "and temp1.nbroktransactionno=0 "
            lcStr += "and temp1.NPROUCTCODE = temp2.nproductcode "
            lcStr += "and temp1.cfirmnumber = temp2.cfirmnumber "

            lcTable = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcErrstring)
            ' Each tab binds its own result and is made read-only with auto-fit columns.
            grConJobbing.DataSource = lcTable.DefaultView
            grVwJobbing.OptionsBehavior.Editable = False
            grVwJobbing.OptionsView.ColumnAutoWidth = True
            lcTable = Nothing
            ''##############################################################################################################
            ''    Delivery
            ''##############################################################################################################
            lcStr = ""
            ' Delivery tab: the same two-part query, against the delivery tables and
            ' CDELIVERYBROKCODE.
            lcStr += "Select temp.cldowncode as ""Client Code"",temp1.cfirmnumber as ""LD Firm  "", "
            lcStr += "temp1.CEXCHCODE As ""Exchange"",temp1.CBOOKTYPE As ""Book Type"", "
            lcStr += "temp2.cproductdescription As ""Product Desc"",temp3.BROKCODE As ""Old Brok. Code"", "
            lcStr += "temp1.CDELIVERYBROKCODE As ""New Brok. Code"", nvl(trim(to_char(temp3.DVALIDUPTO,'dd/MM/yyyy')),' ')  As ""Old Valid UptoDt"", "
            lcStr += "temp1.DVALIDUPTO As ""New Valid UptoDt"", temp1.DMODIFIEDDATE as ""Modified Dt."", "
            lcStr += "temp1.CMAKER as ""Modified User"", temp.cmakermachineip as ""Machine IP"" "
            lcStr += "FROM tblldbrokclmast temp,tblstcildcldeliverybrok temp1,ldbo.CLDELIV@cmldlink temp3, "
            lcStr += "ldbo.tblproductinformation@cmldlink temp2 "
            lcStr += "where temp.cldowncode = '" & lcCode & "' and temp.cldintcode = temp3.code "
            lcStr += "and (temp3.BROKCODE!=temp1.CDELIVERYBROKCODE or temp3.dvalidupto!=temp1.DVALIDUPTO) "
            lcStr += "and temp.cldowncode = temp1.cldowncode  and temp.cfirmnumber = temp1.cfirmnumber "
            lcStr += "and temp.cfirmnumber = temp3.firmnumber  and temp1.nbroktransactionno=temp3.broktransactionno  "
            lcStr += "and temp1.CEXCHCODE = temp3.EXCHANGE "
            lcStr += "and temp1.CGROUPCODE = temp3.BOOKCODE  and temp1.NPROUCTCODE = temp3.nproductcode "
            lcStr += "and temp1.NPROUCTCODE = temp2.nproductcode and temp1.cfirmnumber = temp2.cfirmnumber "
            lcStr += "union "
            lcStr += "select temp.cldowncode as ""Client Code"", temp1.cfirmnumber as ""LD Firm"", "
            lcStr += "temp1.CEXCHCODE As ""Exchange"", temp1.CBOOKTYPE As ""Book Type"", temp2.cproductdescription As ""Product Desc"", "
            lcStr += "temp1.CDELIVERYBROKCODE As ""Old Brok. Code"", temp1.CDELIVERYBROKCODE As ""New Brok. Code"", ' ' As ""Old Valid UptoDt"", "
            lcStr += "temp1.DVALIDUPTO As ""New Valid UptoDt"",temp1.DMODIFIEDDATE as ""Modified Dt."", temp1.CMAKER as ""Modified User"", "
            lcStr += "temp.cmakermachineip as ""Machine IP"" "
            lcStr += "FROM tblldbrokclmast  temp,tblstcildcldeliverybrok temp1, ldbo.tblproductinformation@cmldlink temp2  "
            lcStr += " where temp.cldowncode= '" & lcCode & "'  "
            lcStr += "and temp.cldowncode = temp1.cldowncode "
            lcStr += "and temp.cfirmnumber = temp1.cfirmnumber "
            lcStr += "and temp1.nbroktransactionno=0 "
            lcStr += "and temp1.NPROUCTCODE = temp2.nproductcode "
            lcStr += "and temp1.cfirmnumber = temp2.cfirmnumber "
            lcTable = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcErrstring)
            grConDelivery.DataSource = lcTable.DefaultView
            grVwDelivery.OptionsBehavior.Editable = False
            grVwDelivery.OptionsView.ColumnAutoWidth = True
            lcTable = Nothing

            ''##############################################################################################################
            ''    TurnOverCharges
            ''##############################################################################################################
            lcStr = ""
            ' Turnover tab: the same two-part query, against the turnover tables and
            ' cturnoverbrokcode.
            lcStr += "Select temp.cldowncode as ""Client Code"",temp1.cfirmnumber as ""LD Firm  "", "
            lcStr += "temp1.CEXCHCODE As ""Exchange"",temp1.CBOOKTYPE As ""Book Type"", "
            lcStr += "temp2.cproductdescription As ""Product Desc"",temp3.BROKCODE As ""Old Brok. Code"", "
            lcStr += "temp1.cturnoverbrokcode As ""New Brok. Code"", nvl(trim(to_char(temp3.DVALIDUPTO,'dd/MM/yyyy')),' ') As ""Old Valid UptoDt"", "
            lcStr += "temp1.DVALIDUPTO As ""New Valid UptoDt"", temp1.DMODIFIEDDATE as ""Modified Dt."", "
            lcStr += "temp1.CMAKER as ""Modified User"", temp.cmakermachineip as ""Machine IP"" "
            lcStr += "FROM tblldbrokclmast temp,tblstcildclturnover temp1,CLIENTTURN@cmldlink temp3, "
            lcStr += "ldbo.tblproductinformation@cmldlink temp2 "
            lcStr += "where temp.cldowncode = '" & lcCode & "' and temp.cldintcode = temp3.code "
            lcStr += "and (temp3.BROKCODE!=temp1.cturnoverbrokcode or temp3.dvalidupto!=temp1.DVALIDUPTO) "
            lcStr += "and temp.cldowncode = temp1.cldowncode  and temp.cfirmnumber = temp1.cfirmnumber "
            lcStr += "and temp.cfirmnumber = temp3.firmnumber  and temp1.nbroktransactionno=temp3.broktransactionno  "
            lcStr += "and temp1.CEXCHCODE = temp3.EXCHANGE "
            lcStr += "and temp1.CGROUPCODE = temp3.BOOKCODE  and temp1.NPROUCTCODE = temp3.nproductcode  "
            lcStr += "and temp1.NPROUCTCODE = temp2.nproductcode and temp1.cfirmnumber = temp2.cfirmnumber "
            lcStr += "union "
            lcStr += "select temp.cldowncode as ""Client Code"", temp1.cfirmnumber as ""LD Firm"", "
            lcStr += "temp1.CEXCHCODE As ""Exchange"", temp1.CBOOKTYPE As ""Book Type"", temp2.cproductdescription As ""Product Desc"", "
            lcStr += "temp1.cturnoverbrokcode As ""Old Brok. Code"", temp1.cturnoverbrokcode As ""New Brok. Code"", ' ' As ""Old Valid UptoDt"", "
            lcStr += "temp1.DVALIDUPTO As ""New Valid UptoDt"",temp1.DMODIFIEDDATE as ""Modified Dt."", temp1.CMAKER as ""Modified User"", "
            lcStr += "temp.cmakermachineip as ""Machine IP"" "
            lcStr += "FROM tblldbrokclmast  temp,tblstcildclturnover temp1, ldbo.tblproductinformation@cmldlink temp2  "
            lcStr += " where temp.cldowncode='" & lcCode & "'  "
            lcStr += "and temp.cldowncode=temp1.cldowncode "
            lcStr += "and temp.cfirmnumber=temp1.cfirmnumber "
            lcStr += "and temp1.nbroktransactionno=0 "
            lcStr += "and temp1.NPROUCTCODE=temp2.nproductcode "
            lcStr += "and temp1.cfirmnumber=temp2.cfirmnumber  "
            lcTable = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcErrstring)
            grConTurnOverBrok.DataSource = lcTable.DefaultView
            grVwTurnOverBrok.OptionsBehavior.Editable = False
            grVwTurnOverBrok.OptionsView.ColumnAutoWidth = True
            lcTable = Nothing

            ''##############################################################################################################
            ''    Extra Brok
            ''##############################################################################################################
            lcStr = ""
            ' Extra-charges tab: the same two-part query, against the extra-charge tables and
            ' CEXTRACHARGESCODE.
            lcStr += "Select temp.cldowncode as ""Client Code"",temp1.cfirmnumber as ""LD Firm  "", "
            lcStr += "temp1.CEXCHCODE As ""Exchange"",temp1.CBOOKTYPE As ""Book Type"", "
            lcStr += "temp2.cproductdescription As ""Product Desc"",temp3.BROKCODE As ""Old Brok. Code"", "
            lcStr += "temp1.CEXTRACHARGESCODE As ""New Brok. Code"", nvl(trim(to_char(temp3.DVALIDUPTO,'dd/MM/yyyy')),' ') As ""Old Valid UptoDt"", "
            lcStr += "temp1.DVALIDUPTO As ""New Valid UptoDt"", temp1.DMODIFIEDDATE as ""Modified Dt."", "
            lcStr += "temp1.CMAKER as ""Modified User"", temp.cmakermachineip as ""Machine IP"" "
            lcStr += "FROM tblldbrokclmast temp,tblstcildclextracharges  temp1,ldbo.CLIENTEXTRACHARGE@cmldlink temp3, "
            lcStr += "ldbo.tblproductinformation@cmldlink temp2 "
            lcStr += "where temp.cldowncode = '" & lcCode & "' and temp.cldintcode = temp3.code "
            lcStr += "and (temp3.BROKCODE!=temp1.CEXTRACHARGESCODE or temp3.dvalidupto!=temp1.DVALIDUPTO) "
            lcStr += "and temp.cldowncode = temp1.cldowncode  and temp.cfirmnumber = temp1.cfirmnumber "
            lcStr += "and temp.cfirmnumber = temp3.firmnumber  and temp1.nbroktransactionno=temp3.broktransactionno  "
            lcStr += "and temp1.CEXCHCODE = temp3.EXCHANGE "
            lcStr += "and temp1.CGROUPCODE = temp3.BOOKCODE  and temp1.NPROUCTCODE = temp3.nproductcode "
            lcStr += "and temp1.NPROUCTCODE = temp2.nproductcode and temp1.cfirmnumber = temp2.cfirmnumber "

            lcStr += "union "
            lcStr += "select temp.cldowncode as ""Client Code"", temp1.cfirmnumber as ""LD Firm"", "
            lcStr += "temp1.CEXCHCODE As ""Exchange"", temp1.CBOOKTYPE As ""Book Type"", temp2.cproductdescription As ""Product Desc"", "
            lcStr += "temp1.CEXTRACHARGESCODE As ""Old Brok. Code"", temp1.CEXTRACHARGESCODE As ""New Brok. Code"", ' ' As ""Old Valid UptoDt"", "
            lcStr += "temp1.DVALIDUPTO As ""New Valid UptoDt"",temp1.DMODIFIEDDATE as ""Modified Dt."", temp1.CMAKER as ""Modified User"", "
            lcStr += "temp.cmakermachineip as ""Machine IP"" "
            lcStr += "FROM tblldbrokclmast  temp,tblstcildclextracharges temp1, ldbo.tblproductinformation@cmldlink temp2  "
            lcStr += " where temp.cldowncode= '" & lcCode & "'  "
            lcStr += "and temp.cldowncode = temp1.cldowncode "
            lcStr += "and temp.cfirmnumber = temp1.cfirmnumber "
            lcStr += "and temp1.nbroktransactionno=0 "
            lcStr += "and temp1.NPROUCTCODE = temp2.nproductcode "
            lcStr += "and temp1.cfirmnumber = temp2.cfirmnumber "

            lcTable = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcErrstring)
            grConExtraBrok.DataSource = lcTable.DefaultView
            grVwExtra.OptionsBehavior.Editable = False
            grVwExtra.OptionsView.ColumnAutoWidth = True
            lcTable = Nothing
            ''##############################################################################################################
            ''    Carry Forward
            ''##############################################################################################################
            lcStr = ""
            ' Carry-forward tab: the same two-part query, against the carry tables and
            ' ccarrybrokcode.
            lcStr += "Select temp.cldowncode as ""Client Code"",temp1.cfirmnumber as ""LD Firm  "", "
            lcStr += "temp1.CEXCHCODE As ""Exchange"",temp1.CBOOKTYPE As ""Book Type"", "
            lcStr += "temp2.cproductdescription As ""Product Desc"",temp3.BROKCODE As ""Old Brok. Code"", "
            lcStr += "temp1.ccarrybrokcode As ""New Brok. Code"", nvl(trim(to_char(temp3.DVALIDUPTO,'dd/MM/yyyy')),' ') As ""Old Valid UptoDt"", "
            lcStr += "temp1.DVALIDUPTO As ""New Valid UptoDt"", temp1.DMODIFIEDDATE as ""Modified Dt."", "
            lcStr += "temp1.CMAKER as ""Modified User"", temp.cmakermachineip as ""Machine IP"" "
            lcStr += "FROM tblldbrokclmast temp, tblstcildclcarrybrok temp1,ldbo.clbadla@cmldlink temp3, "
            lcStr += "ldbo.tblproductinformation@cmldlink temp2 "
            lcStr += "where temp.cldowncode = '" & lcCode & "' and temp.cldintcode = temp3.code "
            lcStr += "and (temp3.BROKCODE!=temp1.ccarrybrokcode or temp3.dvalidupto!=temp1.DVALIDUPTO) "
            lcStr += "and temp.cldowncode = temp1.cldowncode  and temp.cfirmnumber = temp1.cfirmnumber "
            lcStr += "and temp.cfirmnumber = temp3.firmnumber  and temp1.nbroktransactionno=temp3.broktransactionno  "
            lcStr += "and temp1.CEXCHCODE = temp3.EXCHANGE "
            lcStr += "and temp1.CGROUPCODE = temp3.BOOKCODE  and temp1.NPROUCTCODE = temp3.nproductcode "
            lcStr += "and temp1.NPROUCTCODE = temp2.nproductcode and temp1.cfirmnumber = temp2.cfirmnumber "
            lcStr += "union "
            lcStr += "select temp.cldowncode as ""Client Code"", temp1.cfirmnumber as ""LD Firm"", "
            lcStr += "temp1.CEXCHCODE As ""Exchange"", temp1.CBOOKTYPE As ""Book Type"", temp2.cproductdescription As ""Product Desc"", "
            lcStr += "temp1.ccarrybrokcode As ""Old Brok. Code"", temp1.ccarrybrokcode As ""New Brok. Code"", ' ' As ""Old Valid UptoDt"", "
            lcStr += "temp1.DVALIDUPTO As ""New Valid UptoDt"",temp1.DMODIFIEDDATE as ""Modified Dt."", temp1.CMAKER as ""Modified User"", "
            lcStr += "temp.cmakermachineip as ""Machine IP"" "
            lcStr += "FROM tblldbrokclmast  temp,tblstcildclcarrybrok temp1, ldbo.tblproductinformation@cmldlink temp2  "
            lcStr += " where temp.cldowncode= '" & lcCode & "'  "
            lcStr += "and temp.cldowncode = temp1.cldowncode "
            lcStr += "and temp.cfirmnumber = temp1.cfirmnumber "
            lcStr += "and temp1.nbroktransactionno=0 "
            lcStr += "and temp1.NPROUCTCODE = temp2.nproductcode "
            lcStr += "and temp1.cfirmnumber = temp2.cfirmnumber "
            ' The wait dialog is closed before the last query runs; the Finally block disposes it
            ' once more.
            fm.Dispose()
            lcTable = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcErrstring)
            grConCarryForward.DataSource = lcTable.DefaultView
            grVwCarry.OptionsBehavior.Editable = False
            grVwCarry.OptionsView.ColumnAutoWidth = True

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            fm.Dispose()
        End Try
    End Sub

    Private Sub GetFamilyRec()
        Dim lcStr As String = ""
        Dim lcErrStr As String = ""
        Dim lcReader As Oracle.ManagedDataAccess.Client.OracleDataReader
        Dim lcReader1 As Oracle.ManagedDataAccess.Client.OracleDataReader
        Try

            ccbofamily.Properties.Items.Clear()

            lcStr = ""
            lcStr += "SELECT ldfibs.family AS ""CFAMILYCODE"" FROM ldfibs@CMLDLINK,tblldbrokclmast "
            lcStr += " WHERE ldfibs.FIRMNUMBER=tblldbrokclmast.cfirmnumber "
            lcStr += " and ldfibs.oowncode=tblldbrokclmast.cldowncode "
            lcStr += " and ldfibs.code=tblldbrokclmast.cldintcode "
            lcStr += " and tblldbrokclmast.cstatus='I' "
            lcStr += " group by ldfibs.family "
            ' LD_DataReader receives the current user's credentials and the first connection
            ' string.
            lcReader = moLdconn.LD_DataReader(lcStr, gcUserId, gcUserPass, gcDataString(0), lcErrStr, Nothing)
            If lcReader Is Nothing Then Exit Sub
            If lcReader.HasRows = False Then
                XtraMessageBox.Show("No Data found ", "ZENSATRO - " & Me.Text)
                lcReader.Close()
                Exit Sub
            Else
                With lcReader
                    While .Read
                        ' A null family is added as an empty item so the list keeps one entry per
                        ' group.
                        ccbofamily.Properties.Items.Add(IIf(IsDBNull(lcReader("CFAMILYCODE")) = True, "", lcReader("CFAMILYCODE")))
                        ' Space closes the dropdown and the text box is hidden, so families are
                        ' picked from the list; these settings are reapplied, unchanged, for every
                        ' row read.
                        ccbofamily.Properties.CloseUpKey = (New DevExpress.Utils.KeyShortcut(Keys.Space))
                        ccbofamily.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

                    End While
                End With

            End If

            ' The reader is closed on the success path once every family has been added.
            lcReader.Close()
            ccbofamily.Properties.Appearance.Font = New Font("Bookman Old Style", 7.8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Turns comma-separated text into SQL string literals for an IN list. Each part is trimmed,
    ''' has its quotes doubled, is wrapped in quotes and is followed by a comma. For example, "F1,
    ''' O'K" gives 'F1','O''K', with the trailing comma left for the caller to strip. On an
    ''' exception, CatchOperations runs and the function returns Nothing.
    ''' </summary>
    Private Function Splitdata(ByRef lcData As Object) As String
        Dim larrdata() As Object
        Dim lcfamily As String
        Dim i As Integer
        Try
            lcfamily = ""
            ' Splits on commas only; spaces around each name are removed by Trim below.
            larrdata = Split(lcData, ",")
            For i = 0 To larrdata.Length - 1
                lcfamily &= "'" & Replace(Trim(larrdata(i)), "'", "''") & "',"

            Next
            Return lcfamily
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Unchecking enables the family combo, whose text refresh then uses; checking disables it, and
    ''' the combo text is ignored.
    ''' </summary>
    Private Sub chkentirefamily_CheckStateChanged(sender As Object, e As System.EventArgs) Handles chkentirefamily.CheckStateChanged
        If chkentirefamily.CheckState = CheckState.Unchecked Then
            ccbofamily.Enabled = True

        Else
            ccbofamily.Enabled = False

        End If
    End Sub
End Class

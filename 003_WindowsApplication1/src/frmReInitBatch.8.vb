' Lets the user pick an export or upload type, a DP ID and a batch number, lists the clients in
' that batch, and re-initializes the batch through a stored procedure. The type list is filled on
' load, and the DP and batch lookups are refilled from the database each time they get focus, so
' what they offer depends on the type, DP ID and export date chosen at that moment. Refresh builds
' a query for the chosen type and binds the results to the available and not-available grids. Save
' checks the inputs, calls ZENSATRO.SP_INITBATCH, deletes matching files over FTP and refreshes
' again; Excel works only after a refresh. Because of Option Compare Text, every string comparison
' written with = or <> in this class ignores case.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports System.IO

Public Class frmReInitBatch
    Implements IMenuDetails

    ''' <summary>
    ''' Used here only to disable the window's close button on load; FormClosing blocks the other
    ''' ways of closing.
    ''' </summary>
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Hold the latest query results for the two grids; each refresh replaces them, and they reach
    ''' the grids through their DefaultView.
    ''' </summary>
    Dim moAvailable As DataTable
    Dim moNotAvailable As DataTable

    ''' <summary>
    ''' Set only by cmdExit after the user confirms; until then FormClosing cancels every close
    ''' request.
    ''' </summary>
    Dim IsExiting As Boolean
    ''' <summary>
    ''' Set to "U" by each refresh and cleared by the Cancel branch of Save; cmdExcel refuses to
    ''' export unless it is "U".
    ''' </summary>
    Dim mCucat As String

    Dim FileDialog As New OpenFileDialog()
    ''' <summary>
    ''' Set by cmdImport to the file name without its folder and then passed to the procedure as
    ''' icfilename; ValidateOnRefresh requires it when chkImportFile is checked for the
    ''' import-capable types.
    ''' </summary>
    Dim lcFileName As String
    ''' <summary>
    ''' Folder of the file chosen in cmdImport, passed to Ftptransfer together with lcFileName.
    ''' </summary>
    Dim lcgetfilepath As String = String.Empty

    Public Sub New()

        ' The wait form is shown before the designer builds the controls and is hidden again only
        ' at the end of frmReInitBatch_Load, so it covers the whole build and first fill.
        WaitForm.Instance("Loading...", Me) = True
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' F1 on one of the four selection controls opens that control's own help topic. The control's
    ''' Name picks the topic, so renaming a control in the designer silently drops its help link.
    ''' </summary>
    Private Sub chkSelectOption_KeyDown(sender As Object, e As KeyEventArgs) Handles leBatchNo.KeyDown, chkSelectOption.KeyDown, ccboAccountType.KeyDown, leDPID.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' sender is typed As Object, so .name is resolved late, at run time.
            Select Case sender.name
                Case "chkSelectOption"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1074")
                Case "ccboAccountType"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1075")
                Case "leDPID"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1076")
                Case "leBatchNo"
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1077")
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Unchecking the option clears the type list and all three selections and disables the three
    ''' selectors; checking only enables them, because the lists are filled later when each control
    ''' gets focus.
    ''' </summary>
    Private Sub chkSelectOption_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectOption.CheckedChanged
        Try
            If chkSelectOption.Checked = True Then
                ccboAccountType.Enabled = True
                leDPID.Enabled = True
                leBatchNo.Enabled = True
            Else
                ' Clearing the items here is safe because ccboAccountType_GotFocus calls
                ' FillComboBox(1) and rebuilds the list before the next use.
                ccboAccountType.Properties.Items.Clear()
                ccboAccountType.Enabled = False
                leDPID.Enabled = False
                leBatchNo.Enabled = False
                ccboAccountType.EditValue = ""
                leDPID.EditValue = ""
                leBatchNo.EditValue = ""
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Closing is allowed only after cmdExit has set IsExiting. This blocks the system close paths,
    ''' which works together with the close button being disabled on load.
    ''' </summary>
    Private Sub frmReInitBatch_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If IsExiting = False Then
                ' Cancelling here keeps the form open for every close that does not come from the
                ' confirmed Exit button.
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Handles keyboard shortcuts for the whole form; it receives keys first because KeyPreview is
    ''' turned on in Load.
    ''' </summary>
    Private Sub frmReInitBatch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Ctrl shortcuts go through PerformClick, so each one runs the button's full handler,
            ' including its validation and audit entry, just like a mouse click.
            If e.Control = True Then
                'R
                If e.KeyValue = 82 Then
                    cmdRefresh.PerformClick()
                    Exit Sub
                End If
                'S
                If e.KeyValue = 83 Then
                    cmdSave.PerformClick()
                    Exit Sub
                End If
                'E
                If e.KeyValue = 69 Then
                    cmdExcel.PerformClick()
                    Exit Sub
                End If
                'X
                If e.KeyValue = 88 Then
                    cmdExit.PerformClick()
                    Exit Sub
                End If
            Else
                ' Without Ctrl, F1 opens the form-level help topic and Escape offers to clear the
                ' grids and selections.
                If e.KeyCode = Keys.F1 Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2890")
                ElseIf e.KeyCode = Keys.Escape Then
                    ' Only the grid bindings and the three selection texts are cleared; the fields
                    ' behind them, such as moAvailable and mCucat, keep their values.
                    If (DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes) Then
                        grConAvailableForRein.DataSource = Nothing
                        grConNotAvailableForRein.DataSource = Nothing
                        ccboAccountType.Text = ""
                        leDPID.Text = ""
                        leBatchNo.Text = ""
                        Exit Sub
                    End If

                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Prepares the form: disables the close button, sets the dropdown keys, pins the form to the
    ''' top-left corner, builds the type list and sets the export date to today. On success it hides
    ''' the wait form opened in the constructor.
    ''' </summary>
    Private Sub frmReInitBatch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' With the close button disabled and FormClosing cancelling, cmdExit is the only way
            ' to close the form.
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)

            ' Space closes the open dropdown of each of the three lookups, so the user can confirm
            ' a choice without the mouse.
            ccboAccountType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            leDPID.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            leBatchNo.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

            ' The form is placed at the top-left of its container, and the menu's logo panels are
            ' sent behind it so they do not cover it.
            Me.Top = 0
            Me.Left = 0
            frmMenu.PicApexLogo.SendToBack()
            frmMenu.PnlCntrApexlogo.SendToBack()
            ' KeyPreview lets frmReInitBatch_KeyDown see the Ctrl shortcuts even when a child
            ' control has focus.
            Me.KeyPreview = True
            Me.BringToFront()
            ' Fills the type list once on load; ccboAccountType_GotFocus rebuilds it again each
            ' time the control gets focus.
            FillComboBox(1)

            ' The export date starts at today and is used as a filter only by the three CKYC
            ' types, both in the batch lookup and in the refresh queries.
            dtCKYCexportdate.DateTime = Date.Today()

            ' This line is skipped if an earlier step throws, so the wait form is then left to
            ' whatever CatchOperations does.
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' After a Yes answer, sets IsExiting before calling Close; reversing that order would let
    ''' FormClosing cancel the close. It also turns the listed menu items back on and records an
    ''' Exit audit entry.
    ''' </summary>
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Try
            If (DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes) Then
                ' Must be set before Me.Close so that frmReInitBatch_FormClosing lets the close go
                ' ahead.
                IsExiting = True
                frmMenu.mnucompparameter.Enabled = True
                frmMenu.mnCompany.Enabled = True
                frmMenu.mnumandatory.Enabled = True
                frmMenu.mnuResetDisplay.Enabled = True
                frmMenu.mnuInitBatch.Enabled = True
                ' The Exit audit entry is recorded after Close is requested; it still runs because
                ' the code continues in this handler.
                Me.Close()
                Call ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuInitBatch)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Each focus rebuilds the type list from scratch. The entries that depend on the company code
    ''' are added again each time, so the list never holds duplicates.
    ''' </summary>
    Private Sub ccboAccountType_GotFocus(sender As Object, e As EventArgs) Handles ccboAccountType.GotFocus
        FillComboBox(1)
    End Sub

    Private Sub leDPID_GotFocus(sender As Object, e As EventArgs) Handles leDPID.GotFocus
        FillComboBox(2)
    End Sub
    ''' <summary>
    ''' The batch list is rebuilt from the current type, DP ID and export date, so changing any of
    ''' them before entering this box changes what it offers.
    ''' </summary>
    Private Sub leBatchNo_GotFocus(sender As Object, e As EventArgs) Handles leBatchNo.GotFocus
        FillComboBox(3)
    End Sub
    ''' <summary>
    ''' Checks the inputs, then runs the query for the chosen type and binds the results. Every type
    ''' fills the available grid; the CDSL Bo, NSDL Bo, NSDL Poa and UTI POA types also fill the
    ''' not-available grid. On success it records a Refresh audit entry.
    ''' </summary>
    Private Sub cmdRefresh_Click_(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        If Not ValidateOnRefresh() Then
            Exit Sub
        End If
        Try
            Dim lcQuery As String
            Dim lcerrstring As String = String.Empty
            Dim lcDpId As String
            Dim lcBatchNo As String
            Dim lcOption As String
            Dim lcExportDate As String
            ' mCucat is set before any query runs, so cmdExcel is allowed once a refresh has
            ' started, even when the type matches none of the branches below.
            mCucat = "U"

            ' Doubling single quotes lets a value containing an apostrophe stay inside its SQL
            ' string literal; for example, a value of O'B becomes 'O''B' in the query.
            lcDpId = leDPID.Text.Trim().Replace("'", "''")
            lcBatchNo = leBatchNo.Text.Trim().Replace("'", "''")
            ' The date picker's text goes straight into to_date with 'dd/mm/yyyy', so the control
            ' must display dates in that day/month/year form for the CKYC filters to match.
            lcExportDate = dtCKYCexportdate.Text.Replace("'", "''")
            lcOption = ccboAccountType.Text

            ' Because of Option Compare Text, this type test and those below ignore case.
            If lcOption = "CDSL Bo Upload" Then
                lcQuery = " Select tblclmast.cClientcode as CCLIENTCODE, tblClmast.cClientname as CCLIENTNAME," +
                "tblcdslcldetails.cClientboid as CCLIENTBOID, " +
                " tblcdslcldetails.cdpInternalReferenceNo as CDPINTERNALREFERENCENO" +
                " From tblClmast tblClmast, tblCldetails tblCldetails, " +
                " tblcdslcldetails tblcdslcldetails" +
                " Where tblClmast.nCommonClientNumber = tblCldetails.nCommonClientNumber " +
                " and tblClmast.nCommonClientNumber = tblcdslcldetails.nCommonClientNumber " +
                " and ((tblcdslcldetails.cinstaflag='N' and  tblcdslcldetails.cclientboid='                ')" +
                " or (tblcdslcldetails.cinstaflag='Y' and  tblcdslcldetails.cclientboid!='                ')) "

                ' CDSL rows match the DP ID as a number (to_number on ndpid), while the NSDL
                ' branches match cDpid as text, so a DP ID that is not numeric makes the CDSL
                ' query fail inside Oracle.
                lcQuery = lcQuery & " and tblcdslcldetails.ndpid = to_number('" & lcDpId & "') " & " and tblclmast.ncdslbatchno = to_number('" & lcBatchNo & "')"
                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim

                ' Not-available CDSL rows are those whose BO ID is not space-filled, within the
                ' same DP ID and batch.
                lcQuery = " Select tblclmast.cClientcode as CCLIENTCODE, tblClmast.cClientname as CCLIENTNAME," +
                "tblcdslcldetails.cClientboid as CCLIENTBOID, " +
                " tblcdslcldetails.cdpInternalReferenceNo as CDPINTERNALREFERENCENO" +
                " From tblClmast tblClmast, tblCldetails tblCldetails, " +
                " tblcdslcldetails tblcdslcldetails" +
                " Where tblClmast.nCommonClientNumber = tblCldetails.nCommonClientNumber " +
                " and tblClmast.nCommonClientNumber = tblcdslcldetails.nCommonClientNumber " +
                " and tblcdslcldetails.cClientboid != '                ' " +
                " and tblcdslcldetails.ndpid = to_number('" & lcDpId & "') " & " and tblclmast.ncdslbatchno = to_number('" & lcBatchNo & "')"
                ' For this company code, clients entered through eKYC are left out of the
                ' not-available list.
                If gCompanyinfo(16) = "0014" Then
                    lcQuery = lcQuery & " and tblclmast.centryfromekyc='N'"
                End If

                moNotAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConNotAvailableForRein.DataSource = moNotAvailable.DefaultView()
                grVwNotAvailableForRein.OptionsBehavior.Editable = False

            ElseIf lcOption = "NSDL Bo Upload" Then
                ' The available NSDL Bo rows depend on the company code: for "0014", a row
                ' qualifies if it is a non-eKYC client with a space-filled BO ID, or any eKYC
                ' client; for other codes, only a space-filled BO ID qualifies.
                lcQuery = " Select tblclmast.cClientcode as CCLIENTCODE,tblClmast.cClientname as CCLIENTNAME," +
                "tblnsdlcldetails.cclientboid as CCLIENTBOID, " +
                " tblnsdlcldetails.cdpinternalreferencenono as CDPINTERNALREFERENCENONO" +
                " From tblClmast tblClmast, tblCldetails tblCldetails, tblnsdlcldetails tblnsdlcldetails " +
                " Where tblClmast.nCommonClientNumber = tblCldetails.nCommonClientNumber " +
                " and tblClmast.nCommonClientNumber = tblnsdlcldetails.nCommonClientNumber "
                If gCompanyinfo(16) = "0014" Then
                    lcQuery = lcQuery & " and ((tblclmast.centryfromekyc='N' and tblnsdlcldetails.cclientboid='                ') " & _
                                        " or tblclmast.centryfromekyc='Y') "
                Else
                    lcQuery = lcQuery & " and tblnsdlcldetails.cClientboid = '                ' "
                End If
                ' The DP ID and batch filters are added after the company-specific condition, so
                ' they apply to both forms of the condition above.
                lcQuery = lcQuery & " and tblnsdlcldetails.cDpid='" & lcDpId & "' " & " and tblclmast.nNsdlbatchno = to_number('" & lcBatchNo & "')"
                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim


                ' Not-available NSDL rows have a BO ID that is not space-filled. For company code
                ' "0014", eKYC clients are again left out.
                lcQuery = " Select tblclmast.cClientcode as CCLIENTCODE,tblClmast.cClientname as CCLIENTNAME," +
                "tblnsdlcldetails.cClientboid as CCLIENTBOID, " +
                " tblnsdlcldetails.cdpinternalreferencenono as CDPINTERNALREFERENCENONO" +
                " From tblClmast tblClmast, tblCldetails tblCldetails, tblnsdlcldetails " +
                " Where tblClmast.nCommonClientNumber = tblCldetails.nCommonClientNumber " +
                " and tblClmast.nCommonClientNumber = tblnsdlcldetails.nCommonClientNumber " +
                " and tblnsdlcldetails.cClientBoid !='        ' " +
                " and tblnsdlcldetails.cDpid='" & lcDpId & "' " & " and tblclmast.nNsdlbatchno = to_number('" & lcBatchNo & "')"
                If gCompanyinfo(16) = "0014" Then
                    lcQuery = lcQuery & " and tblclmast.centryfromekyc='N'"
                End If
                grVwNotAvailableForRein.OptionsBehavior.Editable = False
                moNotAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConNotAvailableForRein.DataSource = moNotAvailable.DefaultView()
                grVwNotAvailableForRein.OptionsBehavior.Editable = False
            ElseIf lcOption = "NSDL Poa Upload" Then
                ' NSDL Poa joins the client's POA links to the POA master and filters on a fixed
                ' signatory ID and account types. The batch number is taken from
                ' tblnsdlclpoa.nBatchno rather than from the client master.
                lcQuery = " Select tblclmast.cClientcode as CCLIENTCODE,tblClmast.cClientname as CCLIENTNAME," +
                "tblnsdlcldetails.cClientboid as CCLIENTBOID, " +
                " tblnsdlcldetails.cdpinternalreferencenono as CDPINTERNALREFERENCENONO" +
                " From tblClmast tblClmast, tblCldetails tblCldetails, " +
                " tblnsdlcldetails tblnsdlcldetails,tblnsdlclpoa tblnsdlclpoa,tblnsdlpoa tblnsdlpoa" +
                " Where tblClmast.nCommonClientNumber = tblCldetails.nCommonClientNumber " +
                " and tblClmast.nCommonClientNumber = tblnsdlcldetails.nCommonClientNumber " +
                " and tblClmast.nCommonClientNumber = tblnsdlclpoa.nCommonClientNumber " +
                " and tblnsdlclpoa.cpoaid = tblnsdlpoa.cpoaid and tblnsdlclpoa.cPoaType = tblnsdlpoa.cpoaidtype " +
                " and (tblnsdlcldetails.cClientBoid !=' ') and tblclmast.nnsdlbatchno>0 " +
                " and tblnsdlpoa.csignatoryid='00000000' and tblClmast.naccounttype in (4,5,7) " +
                " and tblnsdlcldetails.cDpid = '" & lcDpId & "' " & " and tblnsdlclpoa.nBatchno = to_number('" & lcBatchNo & "')"

                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim


                ' This is the same join as the available list, but it picks rows whose BO ID is
                ' space-filled. Its column aliases keep their original case, which Oracle returns
                ' in upper case.
                lcQuery = " Select tblclmast.cClientcode as cClientcode, tblClmast.cClientname as cClientname, " +
                " tblnsdlcldetails.cClientboid as cClientboid, tblnsdlcldetails.cdpinternalreferencenono as cdpinternalreferencenono " +
                " From tblClmast tblClmast, tblCldetails tblCldetails, tblnsdlcldetails tblnsdlcldetails, tblnsdlclpoa tblnsdlclpoa, " +
                " tblnsdlpoa tblnsdlpoa Where tblClmast.nCommonClientNumber = tblCldetails.nCommonClientNumber " +
                " and tblClmast.nCommonClientNumber = tblnsdlcldetails.nCommonClientNumber " +
                " and tblnsdlcldetails.cClientBoid  ='        ' and tblclmast.nnsdlbatchno >0 " +
                " and tblClmast.nCommonClientNumber = tblnsdlclpoa.nCommonClientNumber " +
                " and tblnsdlclpoa.cpoaid=tblnsdlpoa.cpoaid and tblnsdlclpoa.CPOATYPE=tblnsdlpoa.cpoaidtype " +
                " and tblnsdlpoa.csignatoryid='00000000' and tblclmast.naccounttype in (4,5,7) " +
                " and tblnsdlcldetails.cdpid = '" & lcDpId & "' " & " and tblnsdlclpoa.nBatchno = to_number('" & lcBatchNo & "')"

                moNotAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConNotAvailableForRein.DataSource = moNotAvailable.DefaultView()
                grVwNotAvailableForRein.OptionsBehavior.Editable = False
            ElseIf lcOption = "CDSL KRA Upload" Then
                ' The three KRA types differ only in the batch column they read (nkrabatchno,
                ' nnsdlkrabatchno, ndxkrabatchno); each lists only clients flagged
                ' ckraupdateflag='Y'.
                lcQuery = " Select tblclmast.cClientcode as CCLIENTCODE,tblClmast.cClientname as CCLIENTNAME " +
                " from tblclmast " +
                " where tblclmast.nkrabatchno= to_number('" & lcBatchNo & "') and tblclmast.ckraupdateflag='Y'"
                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim

            ElseIf lcOption = "NSDL KRA Upload" Then
                lcQuery = " Select tblclmast.cClientcode as CCLIENTCODE,tblClmast.cClientname as CCLIENTNAME " +
                " from tblclmast " +
                " where tblclmast.nnsdlkrabatchno= to_number('" & lcBatchNo & "') and tblclmast.ckraupdateflag='Y'"

                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim

            ElseIf lcOption = "UTI POA" Then

                ' UTI POA builds one base query and splits it by cpoaexport: 'Y' rows go to the
                ' available grid and the rest go to the not-available grid.
                lcQuery = " Select tblclmast.cclientcode         as CCLIENTCODE, " +
                       "       tblClmast.cClientname          as CCLIENTNAME " +
                       "  from tblutispecific tblutispecific, " +
                       "       tblclmast   " +
                       " where tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber " +
                       " and  npoaexpbatch = to_number('" & lcBatchNo & "')"

                ' The export-flag filter is appended at call time, so lcQuery stays unchanged and
                ' is reused for the second query.
                moAvailable = LD_DataTable(lcQuery + " and trim(tblutispecific.cpoaexport) = 'Y' ", gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim

                ' nvl turns a null cpoaexport into 'N', so clients with no flag land in the
                ' not-available grid instead of in neither grid.
                moNotAvailable = LD_DataTable(lcQuery + " and nvl(trim(tblutispecific.cpoaexport), 'N') = 'N' ", gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConNotAvailableForRein.DataSource = moNotAvailable.DefaultView()
                grVwNotAvailableForRein.OptionsBehavior.Editable = False
            ElseIf lcOption = "DOTEX KRA Upload" Then
                lcQuery = " Select tblclmast.cClientcode as CCLIENTCODE,tblClmast.cClientname as CCLIENTNAME " +
                " from tblclmast " +
                " where tblclmast.ndxkrabatchno= to_number('" & lcBatchNo & "') and tblclmast.ckraupdateflag='Y'"

                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim

            ElseIf (lcOption = "NORBENO Export") Then

                lcQuery = " Select tblclmast.cclientcode         as CCLIENTCODE, " +
                       "       tblClmast.cClientname          as CCLIENTNAME " +
                       "  from tblidbispecific tblidbispecific, " +
                       "       tblclmast   " +
                       " where tblclmast.ncommonclientnumber = tblidbispecific.ncommonclientnumber " +
                       " and  tblidbispecific.nbatchno = to_number('" & lcBatchNo & "')"

                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim

            ElseIf (lcOption = "Client Import Response" Or lcOption = "Third Party DP Details") Then

                ' Both types read tblrgrspecific and share this base query; only the batch column
                ' that gets appended differs.
                lcQuery = " Select tblclmast.cclientcode         as CCLIENTCODE, " +
                       "       tblClmast.cClientname          as CCLIENTNAME " +
                       "  from tblrgrspecific tblrgrspecific, " +
                       "       tblclmast   " +
                       " where tblclmast.ncommonclientnumber = tblrgrspecific.ncommonclientnumber "

                ' This tests ccboAccountType.Text directly rather than lcOption; both hold the
                ' same value here.
                If ccboAccountType.Text = "Client Import Response" Then
                    lcQuery = lcQuery & " and  tblrgrspecific.nclbatchno = to_number('" & lcBatchNo & "')"
                Else
                    lcQuery = lcQuery & " and  tblrgrspecific.ndpbatchno = to_number('" & lcBatchNo & "')"
                End If

                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim

            ElseIf lcOption = "FATCA Details Export" Then
                lcQuery = " Select tblclmast.cClientcode as CCLIENTCODE,tblClmast.cClientname as CCLIENTNAME " +
                        " from tblclmast " +
                        " where tblclmast.NFATCABATCHNO= to_number('" & lcBatchNo & "') and tblclmast.NFATCAEXPORT=1"

                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim

            ElseIf (lcOption = "DP Modification(NSDL)") Then

                ' For this type, the CCLIENTCODE column carries the PCR request number rather than
                ' a client code, and the next lines rename its caption to match.
                lcQuery = " Select tblclupdate.cpcrrequestno as CCLIENTCODE,tblClmast.cClientname as CCLIENTNAME  " +
                "from tblclmast, tblclupdate where  " +
                "tblclmast.ncommonclientnumber= tblclupdate.ncommonclientnumber and tblclupdate.nnsdlmodbatchno= to_number('" & lcBatchNo & "')"

                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                ' Looks up the column by its alias, so changing the alias in the query above would
                ' make this line fail.
                grVwAvailableForRein.Columns("CCLIENTCODE").Caption = "PCR No"
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim

            ElseIf lcOption = "Central KYC Export" Then
                lcQuery = ""
                ' Two sources are joined with UNION ALL and wrapped in an outer DISTINCT. A client
                ' present in both tables for the same batch and export date comes back as two
                ' inner rows and is shown once.
                lcQuery = lcQuery & " select distinct CCLIENTCODE,CCLIENTNAME from ( Select distinct tblclmast.cClientcode as CCLIENTCODE,tblClmast.cClientname as CCLIENTNAME "
                lcQuery = lcQuery & " from tblclmast,tblccmkracldetails "
                lcQuery = lcQuery & " where  tblclmast.ncommonclientnumber=tblccmkracldetails.ncommonclientnumber "
                lcQuery = lcQuery & " and  tblccmkracldetails.nckycbatchno = to_number('" & lcBatchNo & "')"
                lcQuery = lcQuery & " and tblccmkracldetails.dCKYCexportdate = to_date('" & lcExportDate & "','dd/mm/yyyy') "
                lcQuery = lcQuery & " union all Select distinct tblclmast.cClientcode as CCLIENTCODE,tblClmast.cClientname as CCLIENTNAME "
                lcQuery = lcQuery & " from tblclmast,tblckycexpdet "
                lcQuery = lcQuery & " where  tblclmast.ncommonclientnumber=tblckycexpdet.ncommonclientnumber "
                lcQuery = lcQuery & " and  tblckycexpdet.nckycbatchno = to_number('" & lcBatchNo & "')"
                lcQuery = lcQuery & " and tblckycexpdet.dCKYCexportdate = to_date('" & lcExportDate & "','dd/mm/yyyy') )"

                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim
            ElseIf lcOption = "CKYC Search Export" Then
                lcQuery = ""
                lcQuery = lcQuery & " Select tblclmast.cClientcode as CCLIENTCODE,tblClmast.cClientname as CCLIENTNAME "
                lcQuery = lcQuery & " from tblclmast "
                lcQuery = lcQuery & " where tblclmast.nckycsearchbatchno = to_number('" & lcBatchNo & "')"
                lcQuery = lcQuery & " and tblclmast.dckycsearchexpdate = to_date('" & lcExportDate & "','dd/mm/yyyy') "

                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim
            ElseIf lcOption = "UTI CDSL Modification" Then

                ' The UTI modification types filter by their own batch column, the DP ID and an
                ' export flag of 'Y'. The CDSL variant matches ndpid numerically and the NSDL
                ' variant matches cDpid as text.
                lcQuery = " Select tblclmast.cClientcode as CCLIENTCODE,tblClmast.cClientname as CCLIENTNAME " +
                " from tblclmast,tblcdslcldetails " +
                " where tblclmast.ncommonclientnumber=tblcdslcldetails .ncommonclientnumber" +
                " and tblclmast.NUTICDSLMODIBATCHNO = to_number('" & lcBatchNo & "')" +
                " and tblcdslcldetails.ndpid = to_number('" & lcDpId & "') " & " and tblclmast.CUTICDSLMODIEXPORT='Y'"


                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim
            ElseIf lcOption = "UTI NSDL Modification" Then

                lcQuery = " Select tblclmast.cClientcode as CCLIENTCODE,tblClmast.cClientname as CCLIENTNAME " +
                " from tblclmast,tblnsdlcldetails " +
                " where tblclmast.ncommonclientnumber=tblnsdlcldetails .ncommonclientnumber" +
                " and tblclmast.NUTINSDLMODIBATCHNO = to_number('" & lcBatchNo & "')" +
                " and tblnsdlcldetails.cDpid='" & lcDpId & "' " & " and tblclmast.CUTINSDLMODIEXPORT='Y'"


                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim

            ElseIf lcOption = "BSE UCC Export" Then
                ' The BSE UCC, NSE UCC and Stamp Duty types all read tblstockspecific and differ
                ' only in the update flag and batch column they check.
                lcQuery = " Select tblclmast.cclientcode  as CCLIENTCODE, " +
                       "       tblClmast.cClientname as CCLIENTNAME " +
                       "  from tblstockspecific tblstockspecific, " +
                       "       tblclmast   " +
                       " where tblclmast.ncommonclientnumber = tblstockspecific.ncommonclientnumber " +
                       "  and tblstockspecific.cbseuccupdateflag='Y'" +
                       " and tblstockspecific.NBSEUCCBATCHNO = to_number('" & lcBatchNo & "')"
                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim
            ElseIf lcOption = "NSE UCC Export" Then
                lcQuery = " Select tblclmast.cclientcode  as CCLIENTCODE, " +
                       "       tblClmast.cClientname as CCLIENTNAME " +
                       "  from tblstockspecific tblstockspecific, " +
                       "       tblclmast   " +
                       " where tblclmast.ncommonclientnumber = tblstockspecific.ncommonclientnumber " +
                       " and tblstockspecific.cnseuccupdateflag='Y'" +
                       " and tblstockspecific.NNSEUCCBATCHNO = to_number('" & lcBatchNo & "')"
                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim
            ElseIf lcOption = "Stamp Duty Export" Then
                lcQuery = " Select tblclmast.cclientcode  as CCLIENTCODE, " +
                       "       tblClmast.cClientname as CCLIENTNAME " +
                       "  from tblstockspecific tblstockspecific, " +
                       "       tblclmast   " +
                       " where tblclmast.ncommonclientnumber = tblstockspecific.ncommonclientnumber " +
                       " and tblstockspecific.cstampdutyupdateflag='Y'" +
                       " and tblstockspecific.NSTAMPDUTYBATCHNO = to_number('" & lcBatchNo & "')"
                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim
            ElseIf lcOption = "Export Omenesys POA" Then

                ' Lists clients in the chosen export batch whose COMNESYSEXPORT flag is 'Y'.
                lcQuery = " Select tblclmast.cclientcode  as CCLIENTCODE, " +
                       "       tblClmast.cClientname as CCLIENTNAME " +
                       "  from tblutispecific tblutispecific, " +
                       "       tblclmast   " +
                       " where tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber " +
                       " and tblutispecific.COMNESYSEXPORT='Y'" +
                       " and tblutispecific.NOMNESYSEXPBATCH = to_number('" & lcBatchNo & "')"

                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim

            ElseIf lcOption = "CKYC Modify Export" Then
                ' Lists the distinct clients whose CKYC update rows carry the chosen batch number
                ' and upload date.
                lcQuery = ""
                lcQuery = lcQuery & "  Select distinct tblclmast.cClientcode as CCLIENTCODE,tblClmast.cClientname as CCLIENTNAME "
                lcQuery = lcQuery & " from tblclmast,tblckycupdated "
                lcQuery = lcQuery & " where  tblclmast.ncommonclientnumber=tblckycupdated.ncommonclientnumber "
                lcQuery = lcQuery & " and  tblckycupdated.nbatchno = to_number('" & lcBatchNo & "')"
                ' Converting duploadedon to text and back drops its time of day, so an upload at
                ' any hour counts as that calendar day.
                lcQuery = lcQuery & " and to_date(to_Char(tblckycupdated.duploadedon, 'dd/mm/yyyy'), 'dd/mm/yyyy') = to_date('" & lcExportDate & "','dd/mm/yyyy') "

                moAvailable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerrstring)
                grConAvailableForRein.DataSource = moAvailable.DefaultView()
                grVwAvailableForRein.OptionsBehavior.Editable = False
                lblTotalRecords.Text = "Total Records : " & grVwAvailableForRein.RowCount.ToString.Trim
            End If
            ' The audit entry is written only if every step above finished without throwing.
            Call ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnuInitBatch)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Asks Yes/No/Cancel. Yes runs ZENSATRO.SP_INITBATCH with the current selections, deletes
    ''' matching FTP files and refreshes; Cancel clears the form and blocks Excel export. A Save
    ''' audit entry is recorded unless the call fails or the procedure reports a failure status.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If Not ValidateOnRefresh() Then
            'Do nothing
            Exit Sub
        End If
        Try
            Dim lcResult As String
            Dim XmlString As ArrayList
            Dim lcerrstring As Object

            Dim lcFtpFiles As ArrayList
            Dim lcFileNames As String = "", lcTifnames As String = "", lcSgnNames As String = ""
            Dim lnFileCount As Integer

            ' Refresh is disabled while the prompt and the procedure call run, and every path that
            ' reaches the end of the Try turns it back on.
            cmdRefresh.Enabled = False
            lcResult = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Update", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)

            ' lcResult holds the DialogResult as a string. 6 is DialogResult.Yes and 2 is Cancel.
            If lcResult = 6 Then

                WaitForm.Instance("Saving...", Me) = True

                ' Each entry is a ¥-separated string holding a parameter name, two flag letters
                ' and a value; oresult has an empty value.
                XmlString = New ArrayList
                XmlString.Add("oresult¥O¥C¥")
                XmlString.Add("iuact¥I¥C¥U")
                XmlString.Add("icoption¥I¥C¥" & ccboAccountType.Text)
                XmlString.Add("icdpid¥I¥C¥" & leDPID.Text)
                ' An empty batch is sent as 0; otherwise the untrimmed text is sent. For example,
                ' "" sends 0 and "12" sends 12.
                XmlString.Add("inbatchno¥I¥C¥" & IIf(leBatchNo.Text.Trim = "", 0, leBatchNo.Text))
                ' Only the three CKYC types send the export date; every other type sends an empty
                ' value.
                If ccboAccountType.Text = "Central KYC Export" Or ccboAccountType.Text = "CKYC Search Export" Or ccboAccountType.Text = "CKYC Modify Export" Then
                    XmlString.Add("icExportDate¥I¥C¥" & dtCKYCexportdate.Text.Trim)
                Else
                    XmlString.Add("icExportDate¥I¥C¥")
                End If
                ' CheckState is cast to its integer value: 0 when unchecked, 1 when checked and 2
                ' when indeterminate.
                XmlString.Add("inimportflag¥I¥N¥" & CType(chkImportFile.CheckState, Integer))
                ' Only the file name chosen in cmdImport is sent, without its folder; if no file
                ' was chosen, Nothing is joined in as an empty string.
                XmlString.Add("icfilename¥I¥C¥" & lcFileName)


                ' The reply is read as a two-character status followed by a message, and the
                ' message from the third character on is shown in both branches.
                lcerrstring = LD_ExecProcedure("ZENSATRO.SP_INITBATCH", XmlString, gcUserId, gcUserPass, gcDataString(0), 1)
                WaitForm.Instance("Loading...", Nothing) = False

                ' On a non-success status the method exits here, which skips the FTP cleanup and
                ' the audit entry.
                If lcerrstring.Substring(0, 2) <> "99" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcerrstring.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    cmdRefresh.Enabled = True
                    Exit Sub
                Else
                    ' Only the "99" status continues to the FTP cleanup and the closing refresh.
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcerrstring.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    cmdRefresh.Enabled = True
                End If
                'FTP Deletion
                '-------------------------------------------------------------------------------------
                lcFileNames = ""
                lcTifnames = ""
                lcSgnNames = ""

                ' Each of the three passes asks GetFTPFileList for names matching a prefix and an
                ' extension, joins each name to gcHostname and passes the result to FTPDeleteFile;
                ' a Nothing list skips that pass.
                lcFtpFiles = GetFTPFileList("BE_", ".tif")
                If Not lcFtpFiles Is Nothing Then
                    For lnFileCount = 0 To lcFtpFiles.Count - 1
                        lcFileNames = lcFtpFiles(lnFileCount).ToString
                        lcTifnames = gcHostname + lcFileNames
                        FTPDeleteFile(lcTifnames)
                    Next
                End If

                ' The second pass targets .SGN files starting with "IN", using the same join and
                ' delete steps.
                lcFtpFiles = GetFTPFileList("IN", ".SGN")
                If Not lcFtpFiles Is Nothing Then
                    For lnFileCount = 0 To lcFtpFiles.Count - 1
                        lcFileNames = lcFtpFiles(lnFileCount).ToString
                        lcTifnames = gcHostname + lcFileNames
                        FTPDeleteFile(lcTifnames)
                    Next
                End If

                ' The third pass targets .tif files starting with "b".
                lcFtpFiles = GetFTPFileList("b", ".tif")
                If Not lcFtpFiles Is Nothing Then
                    For lnFileCount = 0 To lcFtpFiles.Count - 1
                        lcFileNames = lcFtpFiles(lnFileCount).ToString
                        lcTifnames = gcHostname + lcFileNames
                        FTPDeleteFile(lcTifnames)
                    Next
                End If
                'End FTP Deletion
                '-------------------------------------------------------------------------------
                cmdRefresh.PerformClick()

            ElseIf lcResult = 2 Then
                ' Clearing mCucat makes cmdExcel refuse to export until the next refresh. The type
                ' list, selections and both grids are emptied as well.
                mCucat = ""
                cmdRefresh.Enabled = True
                ccboAccountType.Properties.Items.Clear()
                ccboAccountType.EditValue = ""
                leDPID.EditValue = ""
                leBatchNo.EditValue = ""

                grConAvailableForRein.DataSource = Nothing
                grConNotAvailableForRein.DataSource = Nothing

            End If
            ' Runs after Yes, No and Cancel alike, so No simply re-enables Refresh and records a
            ' Save audit entry without changing anything else.
            cmdRefresh.Enabled = True
            Call ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, frmMenu.mnuInitBatch)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Exports both grids to a spreadsheet, one sheet per grid, but only after a refresh has set
    ''' mCucat to "U".
    ''' </summary>
    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Try
            ' mCucat is "U" only between a refresh and a Save Cancel, so the grids hold results
            ' from a real query when this check passes.
            If mCucat <> "U" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Select the Option", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ccboAccountType.Focus()
                Exit Sub
            End If
            Dim lcCandidateAvailableForRein As String
            Dim lcCandidateNotAvailableForRein As String
            ' The sheet names end in today's date as day, month and four-digit year with no
            ' separators, so exports from the same day get the same names.
            lcCandidateAvailableForRein = "ReInitialize" & Now.ToString("ddMMyyyy")
            lcCandidateNotAvailableForRein = "ReInitializeNotAvailable" & Now.ToString("ddMMyyyy")
            ' The grid views and the names are passed as matching arrays, so their order pairs the
            ' available grid with the first name and the not-available grid with the second.
            FrmSpreadSheet.ShowDocument(New DevExpress.XtraGrid.Views.Grid.GridView() {grVwAvailableForRein, grVwNotAvailableForRein}, Me, True, Nothing, {lcCandidateAvailableForRein, lcCandidateNotAvailableForRein}, False, True)
            Call ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, frmMenu.mnuInitBatch)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' When the form is maximized, the menu's logo and motto controls are sent behind it so they do
    ''' not show through.
    ''' </summary>
    Private Sub frmReInitBatch_SizeChanged(sender As System.Object, e As System.EventArgs) Handles Me.SizeChanged
        If WindowState = FormWindowState.Maximized Then
            frmMenu.PicApexLogo.SendToBack()
            frmMenu.PnlCntrApexlogo.SendToBack()
            frmMenu.lblapexMoto.SendToBack()
            frmMenu.PnlApexMoto.SendToBack()
        End If
    End Sub
    ''' <summary>
    ''' Runs when focus leaves the type box. It enables or disables the DP ID, the export date and
    ''' the import panel to match the chosen type, so what the user can enter matches what Refresh
    ''' and Save will use.
    ''' </summary>
    Private Sub ccboAccountType_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ccboAccountType.Validating
        ' These types do not use a DP ID, so it is cleared as well as disabled, and a stale value
        ' cannot reach the procedure's icdpid parameter.
        If ccboAccountType.Text = "CDSL KRA Upload" Or ccboAccountType.Text = "NSDL KRA Upload" Or ccboAccountType.Text = "DOTEX KRA Upload" Or ccboAccountType.Text = "FATCA Details Export" Or ccboAccountType.Text = "CKYC Modify Export" Then
            leDPID.EditValue = ""
            leDPID.Enabled = False
        Else
            leDPID.Enabled = True
        End If
        ' The same three CKYC types that get an export date in Save and Refresh are the ones that
        ' can edit it here.
        If ccboAccountType.Text = "Central KYC Export" Or ccboAccountType.Text = "CKYC Search Export" Or ccboAccountType.Text = "CKYC Modify Export" Then
            dtCKYCexportdate.Enabled = True
        Else
            dtCKYCexportdate.Enabled = False
        End If
        ' The import panel is shown for the KRA and CKYC types except CKYC Search Export.
        If ccboAccountType.Text = "Central KYC Export" Or ccboAccountType.Text = "CKYC Search Export" Or ccboAccountType.Text = "CDSL KRA Upload" Or ccboAccountType.Text = "NSDL KRA Upload" Or ccboAccountType.Text = "DOTEX KRA Upload" Or ccboAccountType.Text = "CKYC Modify Export" Then
            pnlImportFile.Visible = True
        Else
            pnlImportFile.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Fills one lookup, chosen by lnSelection: 1 fills the type list, 2 the DP ID list and 3 the
    ''' batch list; any other value does nothing.
    ''' </summary>
    Private Sub FillComboBox(lnSelection As Integer)

        Try
            Dim lcQuery As String = String.Empty
            Dim lcDpId As String = String.Empty
            Dim lcBatchno As String = String.Empty
            ' The export date is read for every call but is used only by the CKYC batch queries
            ' under lnSelection 3.
            Dim lcExportDate As String = dtCKYCexportdate.Text.Replace("'", "''")

            ' Ten types are always offered, and further types are added only when gCompanyinfo(16)
            ' holds certain company codes.
            If lnSelection = 1 Then
                ccboAccountType.Properties.Items.Clear()
                ccboAccountType.Properties.Items.AddRange({"CDSL Bo Upload", "NSDL Bo Upload",
                "NSDL Poa Upload", "CDSL KRA Upload", "NSDL KRA Upload", "DOTEX KRA Upload", "FATCA Details Export", "Central KYC Export", "CKYC Search Export", "CKYC Modify Export"})
                ' Each company-specific type is added in its own If, so the order of these blocks
                ' sets the order of the entries in the list.
                If gCompanyinfo(16) = "0002" Then
                    ccboAccountType.Properties.Items.Add("UTI POA")
                End If
                If gCompanyinfo(16) = "0002" Then
                    ccboAccountType.Properties.Items.Add("UTI CDSL Modification")
                End If
                If gCompanyinfo(16) = "0002" Then
                    ccboAccountType.Properties.Items.Add("UTI NSDL Modification")
                End If
                If gCompanyinfo(16) = "0001" Then
                    ccboAccountType.Properties.Items.Add("NORBENO Export")
                End If
                If gCompanyinfo(16) = "0022" Then
                    ccboAccountType.Properties.Items.Add("Client Import Response")
                End If
                If gCompanyinfo(16) = "0022" Then
                    ccboAccountType.Properties.Items.Add("Third Party DP Details")
                End If
                If gCompanyinfo(16) = "0022" Then
                    ccboAccountType.Properties.Items.Add("DP Modification(NSDL)")
                End If
                If gCompanyinfo(16) = "0035" Then
                    ccboAccountType.Properties.Items.Add("BSE UCC Export")
                End If
                If gCompanyinfo(16) = "0035" Then
                    ccboAccountType.Properties.Items.Add("NSE UCC Export")
                End If
                If gCompanyinfo(16) = "0035" Then
                    ccboAccountType.Properties.Items.Add("Stamp Duty Export")
                End If
                If gCompanyinfo(16) = "0002" Then
                    ccboAccountType.Properties.Items.Add("Export Omenesys POA")
                End If

            ElseIf lnSelection = 2 Then
                ' The two CDSL-based types list DP IDs from the CDSL company master over a
                ' database link; every other type uses the NSDL master, including types that do
                ' not use a DP ID.
                If ccboAccountType.Text = "CDSL Bo Upload" Or ccboAccountType.Text = "UTI CDSL Modification" Then
                    lcQuery = " Select TO_Char(nDpid) as CDPID,nFirmnumber as nFirmnumber from dpcdsl.tblCompanymaster@cmcdsllink  "
                Else
                    lcQuery = " Select cDpid as CDPID ,nFirmnumber as nFirmnumber from dPnsdl.tblcompanymaster@cmnsdllink "
                End If

                ' lcQuery is always set in this branch, so the lookup is always filled.
                If lcQuery.Trim <> "" Then
                    lcBatchno = LD_FillLookUpCombo(leDPID, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)
                End If
            ElseIf lnSelection = 3 Then
                ' The DP ID is escaped for use inside quotes. Only the BO and POA batch queries
                ' use it, so the other types list their batches across every DP.
                lcDpId = leDPID.Text.Trim.Replace("'", "''")
                ' Each case returns the same batch number as COL1 and COL2, without duplicates and
                ' without batch 0, sorted by batch. A type with no case leaves lcQuery empty and
                ' the lookup is not filled.
                Select Case ccboAccountType.Text
                    Case "CDSL Bo Upload"
                        ' This uses the same CDSL condition on the insta flag and BO ID as the
                        ' available list in Refresh, so only batches that have rows ready for that
                        ' list are offered.
                        lcQuery = " Select Distinct tblClmast.Ncdslbatchno as COL1, " + " tblClmast.Ncdslbatchno as COL2 " + " from tblClmast tblClmast, " + " tblcdslcldetails where tblClmast.nCommonClientNumber = tblcdslcldetails.nCommonClientNumber " + " and tblcdslcldetails.ndpid = to_number('" & lcDpId & "') and tblclmast.nCdslBatchno != 0 " + " and ((tblcdslcldetails.cinstaflag='N' and  tblcdslcldetails.cclientboid='                ')" + " or (tblcdslcldetails.cinstaflag='Y' and  tblcdslcldetails.cclientboid!='                ')) " + " Order by tblClmast.Ncdslbatchno "
                    Case "NSDL Bo Upload"
                        ' Unlike Refresh, this NSDL condition does not depend on the company code,
                        ' and nvl treats a missing eKYC flag as 'N'.
                        lcQuery = " Select Distinct tblClmast.Nnsdlbatchno as COL1, " + " tblClmast.Nnsdlbatchno as COL2  " + " from tblClmast tblClmast, tblnsdlcldetails where tblClmast.nCommonClientNumber = " + " tblnsdlcldetails.nCommonClientNumber and tblnsdlcldetails.CDPID = '" & lcDpId & "' and tblclmast.nnsdlbatchno != 0 " + " and ((nvl(trim(tblclmast.centryfromekyc),'N')='N' and tblnsdlcldetails.cClientBoid ='        ') " + " or tblclmast.centryfromekyc='Y') " + " Order by tblClmast.Nnsdlbatchno "
                    Case "NSDL Poa Upload"
                        ' POA batches come from tblnsdlclpoa.nbatchno, and the client must also
                        ' belong to an NSDL batch other than 0.
                        lcQuery = " Select Distinct tblnsdlclpoa.nbatchno as COL1, " + " tblnsdlclpoa.nbatchno as COL2 from " + " tblClmast tblClmast, tblnsdlcldetails, tblnsdlclpoa where tblClmast.NCOMMONCLIENTNUMBER = " + " tblnsdlcldetails.NCOMMONCLIENTNUMBER and tblClmast.NCOMMONCLIENTNUMBER = " + " tblnsdlclpoa.NCOMMONCLIENTNUMBER and tblnsdlcldetails.CDPID = '" & lcDpId & "' and tblclmast.nnsdlbatchno != 0" + " and tblnsdlclpoa.nbatchno != 0 " + " Order by tblnsdlclpoa.nbatchno "
                    Case "CDSL KRA Upload"

                        lcQuery = " Select Distinct tblclmast.nkrabatchno as COL1, " + " tblclmast.nkrabatchno as COL2 from tblClmast tblClmast where " + " tblclmast.nkrabatchno != 0 " + " Order by tblclmast.nkrabatchno "
                    Case "NSDL KRA Upload"
                        lcQuery = " Select Distinct tblclmast.nnsdlkrabatchno as COL1, " + " tblclmast.nkrabatchno as COL2 from tblClmast tblClmast where" + " tblclmast.nnsdlkrabatchno != 0 " + " Order by tblclmast.nnsdlkrabatchno "
                    Case "UTI POA"
                        lcQuery = " select distinct tblutispecific.npoaexpbatch as COL1,  " +
                        " tblutispecific.npoaexpbatch as COL2 from tblutispecific " +
                        " where tblutispecific.npoaexpbatch != 0 " +
                        " Order by tblutispecific.npoaexpbatch "
                    Case "DOTEX KRA Upload"
                        lcQuery = " Select Distinct tblclmast.ndxkrabatchno as COL1, " + " tblclmast.ndxkrabatchno as COL2 from tblClmast tblClmast where " + " tblclmast.ndxkrabatchno != 0 " + " Order by tblclmast.ndxkrabatchno "
                    Case "NORBENO Export"
                        lcQuery = " Select Distinct tblidbispecific.nbatchno as COL1, " + " tblidbispecific.nbatchno as COL2 from tblidbispecific " + " tblidbispecific where " + " tblidbispecific.nbatchno != 0 " + " Order by tblidbispecific.nbatchno "
                    Case "Client Import Response"

                        lcQuery = " Select Distinct tblrgrspecific.nclbatchno as COL1, " + " tblrgrspecific.nclbatchno as COL2 from tblrgrspecific " + " where tblrgrspecific.nclbatchno != 0 " + " Order by tblrgrspecific.nclbatchno "
                    Case "Third Party DP Details"
                        lcQuery = " Select Distinct tblrgrspecific.ndpbatchno as COL1, " + " tblrgrspecific.ndpbatchno as COL2 from tblrgrspecific " + " where tblrgrspecific.ndpbatchno != 0 " + " Order by tblrgrspecific.ndpbatchno "
                    Case "FATCA Details Export"
                        lcQuery = " Select Distinct tblclmast.NFATCABATCHNO as COL1, " + " tblclmast.NFATCABATCHNO as COL2 from tblClmast tblClmast where " + " tblclmast.NFATCABATCHNO != 0 " + " Order by tblclmast.NFATCABATCHNO "
                    Case "DP Modification(NSDL)"
                        lcQuery = " Select Distinct tblclupdate.nnsdlmodbatchno as COL1, " + " tblclupdate.nnsdlmodbatchno as COL2 from tblclupdate tblclupdate where  " + " tblclupdate.nnsdlmodbatchno != 0 " + " Order by tblclupdate.nnsdlmodbatchno "
                    Case "Central KYC Export"
                        ' Merges the batch numbers from both CKYC sources for the chosen export
                        ' date and removes duplicates in the outer DISTINCT, so a batch found in
                        ' both tables is listed once.
                        lcQuery = " Select Distinct COL1,COL2 from (select tblccmkracldetails.nckycbatchno as COL1, " + " tblccmkracldetails.nckycbatchno as COL2 from tblccmkracldetails " + " where tblccmkracldetails.nckycbatchno != 0 " + " and tblccmkracldetails.dCKYCexportdate = to_date('" & lcExportDate & "','dd/mm/yyyy') "
                        lcQuery = lcQuery & " Union all "
                        lcQuery = lcQuery & "Select Distinct tblckycexpdet.nckycbatchno as COL1, " + " tblckycexpdet.nckycbatchno as COL2 from tblckycexpdet " + " where tblckycexpdet.nckycbatchno != 0 " + " and tblckycexpdet.dCKYCexportdate = to_date('" & lcExportDate & "','dd/mm/yyyy') )"
                        lcQuery = lcQuery & "  Order by COL1 "
                    Case "CKYC Search Export"
                        ' Search-export batches are limited to those exported on the chosen date.
                        lcQuery = " Select Distinct tblclmast.nckycsearchbatchno as COL1, " + " tblclmast.nckycsearchbatchno as COL2 from tblClmast tblClmast where " + " tblclmast.nckycsearchbatchno != 0 "
                        lcQuery = lcQuery & " and tblclmast.dckycsearchexpdate = to_date('" & lcExportDate & "','dd/mm/yyyy') "
                        lcQuery = lcQuery & " Order by tblclmast.nckycsearchbatchno "
                    Case "UTI CDSL Modification"
                        lcQuery = " Select Distinct tblclmast.NUTICDSLMODIBATCHNO as COL1, " + " tblclmast.NUTICDSLMODIBATCHNO as COL2 from tblClmast tblClmast where " + " tblclmast.NUTICDSLMODIBATCHNO != 0 " + " Order by tblclmast.NUTICDSLMODIBATCHNO "
                    Case "UTI NSDL Modification"
                        lcQuery = " Select Distinct tblclmast.NUTINSDLMODIBATCHNO as COL1, " + " tblclmast.NUTINSDLMODIBATCHNO as COL2 from tblClmast tblClmast where " + " tblclmast.NUTINSDLMODIBATCHNO != 0 " + " Order by tblclmast.NUTINSDLMODIBATCHNO "

                    Case "BSE UCC Export"
                        lcQuery = " Select Distinct tblstockspecific.NBSEUCCBATCHNO as COL1, " + " tblstockspecific.NBSEUCCBATCHNO as COL2 from tblstockspecific " +
                              " where tblstockspecific.NBSEUCCBATCHNO != 0 " + " Order by tblstockspecific.NBSEUCCBATCHNO "
                    Case "NSE UCC Export"
                        lcQuery = " Select Distinct tblstockspecific.NNSEUCCBATCHNO as COL1, " + " tblstockspecific.NNSEUCCBATCHNO as COL2 from tblstockspecific " +
                              " where tblstockspecific.NNSEUCCBATCHNO != 0 " + " Order by tblstockspecific.NNSEUCCBATCHNO "
                    Case "Stamp Duty Export"
                        lcQuery = " Select Distinct tblstockspecific.NSTAMPDUTYBATCHNO as COL1, " + " tblstockspecific.NSTAMPDUTYBATCHNO as COL2 from tblstockspecific " +
                              " where tblstockspecific.NSTAMPDUTYBATCHNO != 0 " + " Order by tblstockspecific.NSTAMPDUTYBATCHNO "

                    Case "Export Omenesys POA"
                        lcQuery = " select distinct tblutispecific.NOMNESYSEXPBATCH as COL1,  " +
                        " tblutispecific.NOMNESYSEXPBATCH as COL2 from tblutispecific " +
                        " where tblutispecific.NOMNESYSEXPBATCH != 0 " +
                        " Order by tblutispecific.NOMNESYSEXPBATCH "
                    Case "CKYC Modify Export"
                        ' The upload time is cut to its date before comparing, as in the CKYC
                        ' Modify Export query in Refresh.
                        lcQuery = " select distinct tblckycupdated.nbatchno as COL1, " + " tblckycupdated.nbatchno as COL2 from tblckycupdated " + " where tblckycupdated.nbatchno != 0 "
                        lcQuery = lcQuery & " and to_date(to_Char(tblckycupdated.duploadedon, 'dd/mm/yyyy'), 'dd/mm/yyyy') = to_date('" & lcExportDate & "','dd/mm/yyyy')  "
                        lcQuery = lcQuery & " Order by COL1 "

                End Select
                ' An unmatched type leaves lcQuery empty, and the empty check then leaves the
                ' batch lookup as it was.
                If lcQuery.Trim <> "" Then
                    lcBatchno = LD_FillLookUpCombo(leBatchNo, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns False after a message and a focus change when a required input for the chosen type
    ''' is missing. UTI POA always passes. For the KRA, Central KYC and CKYC Modify types, a checked
    ''' import box requires a chosen file; the remaining types are checked against the type and
    ''' batch, and also the DP ID.
    ''' </summary>
    Private Function ValidateOnRefresh() As Boolean
        ' UTI POA skips every check, so Refresh and Save run even with no batch chosen; Save then
        ' sends 0 as the batch.
        If IsUtiPoa() Then
            Return True
        End If
        ' CKYC Modify Export appears in this list and again in the list below, but this branch is
        ' checked first and handles it.
        If ccboAccountType.Text = "Central KYC Export" Or ccboAccountType.Text = "CDSL KRA Upload" Or ccboAccountType.Text = "NSDL KRA Upload" Or ccboAccountType.Text = "DOTEX KRA Upload" Or ccboAccountType.Text = "CKYC Modify Export" Then
            ' With chkImportFile checked, this group of types needs a selected import file;
            ' otherwise it needs a type and a batch.
                If chkImportFile.Checked = True Then
                    If ccboAccountType.Text = " " Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Select the Option", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        ccboAccountType.Focus()
                        Return False
                    End If
                    ' lcFileName stays Nothing until cmdImport succeeds, so both Nothing and blank
                    ' are treated as no file chosen.
                    If lcFileName Is Nothing OrElse lcFileName.Trim = "" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Select the File", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        cmdImport.Focus()
                        Return False
                    End If
                Else
                    If ccboAccountType.Text = " " Or leBatchNo.Text = " " Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Select the Option", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        ccboAccountType.Focus()
                        Return False
                    End If
                End If
        Else
            ' The types in this list do not require a DP ID; every type not named in either list
            ' also has its DP ID checked.
            If ccboAccountType.Text = "NORBENO Export" Or ccboAccountType.Text = "Client Import Response" Or ccboAccountType.Text = "Third Party DP Details" Or ccboAccountType.Text = "FATCA Details Export" Or ccboAccountType.Text = "DP Modification(NSDL)" Or ccboAccountType.Text = "CKYC Search Export" Or ccboAccountType.Text = "CKYC Modify Export" Then
                If ccboAccountType.Text = " " Or leBatchNo.Text = " " Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Select the Option", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ccboAccountType.Focus()
                    Return False
                End If
            Else
                ' This branch covers the BO, POA, UTI modification, UCC, Stamp Duty and Omenesys
                ' types.
                If ccboAccountType.Text = " " Or leDPID.Text = " " Or leBatchNo.Text = " " Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Select the Option", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ccboAccountType.Focus()
                    Return False
                End If
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' String.Equals is an ordinal, case-sensitive test that Option Compare Text does not affect,
    ''' so unlike the = tests elsewhere this match depends on case; it trims the text first.
    ''' </summary>
    Private Function IsUtiPoa() As Boolean
        Return ccboAccountType.Text.Trim().Equals("UTI POA")

    End Function
    ''' <summary>
    ''' Gives the menu framework the menu item tied to this form through IMenuDetails.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuInitBatch
        End Get
    End Property

    Private Sub pnlHeader_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles pnlHeader.Paint

    End Sub

    ''' <summary>
    ''' Stores the chosen file's folder and name and sends the file through Ftptransfer. The name
    ''' kept in lcFileName is later sent to the procedure by cmdSave and checked by
    ''' ValidateOnRefresh.
    ''' </summary>
    Private Sub cmdImport_Click(sender As Object, e As EventArgs) Handles cmdImport.Click
        If FileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If FileDialog.FileName = "" Then
                Exit Sub
            End If

            ' The full path is read first so its folder can be taken before lcFileName is
            ' overwritten with the name alone.
            lcFileName = FileDialog.FileName
            lcgetfilepath = Path.GetDirectoryName(lcFileName)
            ' SafeFileName holds only the file name without its folder; for example, a file chosen
            ' as C:\in\batch.txt leaves "batch.txt" here and "C:\in" in lcgetfilepath.
            lcFileName = FileDialog.SafeFileName
            Dim lcHost As String = ""
            If gcFTPportnumber.Trim = "" Or gcFTPportnumber = "0" Then
                lcHost = Trim(gcHostname)
            Else
                lcHost = Trim(gcHostname).TrimEnd("/"c) + ":" + gcFTPportnumber.Trim + "/"
            End If
            ' The file is sent as soon as it is chosen, before any Save, and lcFileName keeps the
            ' name until another file is chosen.
            Ftptransfer(lcgetfilepath, lcFileName)
        End If
    End Sub

End Class

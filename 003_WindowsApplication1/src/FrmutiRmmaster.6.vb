' Loads employee rows (ID, name, branch) from PL_HRMS.MV_EMPLOYEE into a navigator and grid, opens
' search and browse dialogs that jump to a chosen record, checks the name field while adding or
' editing, and fills the branch and zone lookups. Every query takes the same path: build the SQL
' text; when the database type equals DBTYPE, append a random marker and encrypt the text with
' TRACEKEY; then run it through MsData.msDataTable, which reports status in pcErrMsg, or hand it
' to a dialog. FillDisplayRmMaster must fill DtViewRecRmMaster before FillEmpDisplayGrid can bind
' it. pcFrmMode controls validation and key navigation. Option Compare Text makes every = and <>
' on strings here case-insensitive.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class FrmutiRmmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Result of the last FillDisplayRmMaster query; stays Nothing until that query succeeds, and
    ''' FillEmpDisplayGrid checks for that.
    ''' </summary>
    Dim DtViewRecRmMaster As DataTable
    ''' <summary>
    ''' "A" and "E" count as editing modes, which turn on the name checks and turn off P/N
    ''' navigation; with Option Compare Text, "a" and "e" match too.
    ''' </summary>
    Dim pcFrmMode As String
    ''' <summary>
    ''' When True, ctxtEmployeeName_Validating skips all its checks whatever the mode.
    ''' </summary>
    Dim plSkipValidation As Boolean

    ''' <summary>
    ''' Runs the employee query and binds the result to the DNFillDisplay navigator; errors appear
    ''' in a message box or go to msUtilities.HandleException.
    ''' </summary>
    Private Sub FillDisplayRmMaster()
        Dim ptSQlstring As String
        Try
            Dim pcErrMsg As String = ""
            ptSQlstring = ""
            ptSQlstring = ptSQlstring + "SELECT PL_HRMS.MV_EMPLOYEE.EMPLOYEE_ID," + vbCrLf
            ptSQlstring = ptSQlstring + " PL_HRMS.MV_EMPLOYEE.EMPLOYEE_NAME," + vbCrLf
            ptSQlstring = ptSQlstring + " PL_HRMS.MV_EMPLOYEE.BRANCH_ID " + vbCrLf
            ptSQlstring = ptSQlstring + " FROM PL_HRMS.MV_EMPLOYEE" + vbCrLf
            ' Only this database type gets the marker and encryption; for any other type the plain
            ' SQL is sent.
            If msUtilities.msDatabaseType = DBTYPE Then
                psRandno = CStr(Rnd())
                ptSQlstring = ptSQlstring + vbCrLf + "/* Rno : " + psRandno
                Logger.WriteLog(LogCategory.Information, "Before Encrypt : " + ptSQlstring)
                ptSQlstring = CommonCryptoEngine.EncryptSql(ptSQlstring, TRACEKEY)
                Logger.WriteLog(LogCategory.Information, "After Encrypt : " + ptSQlstring)
            End If
            ' pcErrMsg goes in empty and comes back filled; its first two characters carry the
            ' status.
            DtViewRecRmMaster = MsData.msDataTable(ptSQlstring, gOraConfigFile, gOraSchemaName, gOraConnStrings(0), pcErrMsg, msUtilities.msDatabaseType)
            ' Anything other than "OK" up front counts as a failure, and the message is shown
            ' without those two characters, so "XXNo rows" would display as "No rows".
            If pcErrMsg.Trim.Substring(0, 2) <> "OK" Then
                XtraMessageBox.Show(pcErrMsg.Substring(2).Trim, Application.ProductName & " - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' An empty result leaves the navigator bound to whatever it had before.
            If DtViewRecRmMaster.Rows.Count > 0 Then
                DNFillDisplay.DataSource = DtViewRecRmMaster.DefaultView
                DNFillDisplay.Refresh()
            End If
        Catch ex As Exception
            msUtilities.HandleException(ex, Me)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Handler for SearchRequested. It builds the same employee query, lets the user pick a row in
    ''' frmCommonSearch and then moves the navigator and grid to that row.
    ''' </summary>
    Private Sub FillSearchDisplayRmMaster() Handles Me.SearchRequested
        Dim frmSearch As New frmCommonSearch
        Dim ptSQlstring As String
        ptSQlstring = ""

        ptSQlstring = ptSQlstring + "SELECT PL_HRMS.MV_EMPLOYEE.EMPLOYEE_ID," + vbCrLf
        ptSQlstring = ptSQlstring + " PL_HRMS.MV_EMPLOYEE.EMPLOYEE_NAME," + vbCrLf
        ptSQlstring = ptSQlstring + " PL_HRMS.MV_EMPLOYEE.BRANCH_ID " + vbCrLf
        ptSQlstring = ptSQlstring + " FROM PL_HRMS.MV_EMPLOYEE" + vbCrLf
        If msUtilities.msDatabaseType = DBTYPE Then
            psRandno = CStr(Rnd())
            ptSQlstring = ptSQlstring + vbCrLf + "/* Rno : " + psRandno
            Logger.WriteLog(LogCategory.Information, "Before Encrypt : " + ptSQlstring)
            ptSQlstring = CommonCryptoEngine.EncryptSql(ptSQlstring, TRACEKEY)
            Logger.WriteLog(LogCategory.Information, "After Encrypt : " + ptSQlstring)
        End If
        ' psSearchValue is cleared before the dialog opens so an earlier search value does not
        ' carry over.
        psSearchValue = ""
        With frmSearch
            ' Entries take the form COLUMN=width; EMPLOYEE_ID and EMPLOYEE_NAME are also the
            ' fields listed for searching below.
            .pcColWidth = "EMPLOYEE_ID=80,EMPLOYEE_NAME=280"
            .pcSearchFormCap = "Search Utility Room Master"
            .Height = 348
            .SearchSQL = ptSQlstring
            .OrderBy = "EMPLOYEE_ID"
            .SearchFiledsList = "EMPLOYEE_ID \ EMPLOYEE_NAME"
            Dim d = .ShowDialog(Me)
        End With
        ' The returned string is split on gcDataSep, and only its first field, taken as the
        ' employee ID, is used.
        Dim pcData() As String = Split(frmSearch.pcSearchRetString, gcDataSep)
        DisplayEmployeeRecord(pcData(0))

        ' A position of 0 makes the grid look the row up by EMPLOYEE_ID. Integer.MinValue from
        ' GrdViewPosition means no match, and focus then stays put. Any other position is applied
        ' directly to both navigator and grid.
        If frmSearch.pnNetPosition = 0 Then
            Dim pnNewPos As Integer = msUtilities.GrdViewPosition(GrVwRmMaster, "EMPLOYEE_ID", pcData(0))
            If pnNewPos <> Integer.MinValue Then GrVwRmMaster.FocusedRowHandle = pnNewPos
        Else
            DNFillDisplay.Position = frmSearch.pnNetPosition
            GrVwRmMaster.FocusedRowHandle = frmSearch.pnNetPosition
        End If
        ' Disposed by hand because ShowDialog does not dispose the form when it closes.
        frmSearch.Dispose()

    End Sub

    ''' <summary>
    ''' Checks in order: name empty, name starts with a digit, duplicate found by
    ''' msUtilities.mlDuplenRmMastercode. The first failure shows its message and puts focus back on
    ''' the field. The empty check comes first so that, after Trim, Substring(0, 1) always has a
    ''' character to read. "7Smith" is rejected but "Smith7" passes.
    ''' </summary>
    Private Sub ctxtEmployeeName_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If Not plSkipValidation Then
            ' Only add or edit mode is checked; browsing past a record never raises these
            ' messages.
            If pcFrmMode = "A" Or pcFrmMode = "E" Then
                If ctxtEmployeeName.Text.Trim = "" Then
                    Dim pnRes As DialogResult = XtraMessageBox.Show("Employee Name can not be Empty.", Application.ProductName & " - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtEmployeeName.Focus()
                ElseIf IsNumeric(ctxtEmployeeName.Text.Trim.Substring(0, 1)) = True Then
                    Dim pnRes As DialogResult = XtraMessageBox.Show("EMPLOYEE NAME CAN NOT BE NUMERIC", Application.ProductName & " - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtEmployeeName.Focus()
                ElseIf msUtilities.mlDuplenRmMastercode(ctxtEmployeeName.Text) Then
                    Dim pnRes As DialogResult = XtraMessageBox.Show(" THIS Room's ROOM CODE ALREADY EXISTS ", Application.ProductName & " - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtEmployeeName.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds the loaded table to the grid as a read-only view with localized captions; does nothing
    ''' if the table is Nothing or has no rows.
    ''' </summary>
    Private Sub FillEmpDisplayGrid()
        If Not DtViewRecRmMaster Is Nothing Then
            If DtViewRecRmMaster.Rows.Count > 0 Then
                GrConRmMaster.DataSource = DtViewRecRmMaster.DefaultView
                GrVwRmMaster.OptionsBehavior.Editable = False
                msUtilities.GridViewInitLocalize(GrVwRmMaster)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation and then opens pcCodeVal with the shell "Open" verb. Any failure to
    ''' start the process shows the reader-install message, while other exceptions go to
    ''' HandleException.
    ''' </summary>
    Private Sub mnuUtilityRoomview(ByVal pcCodeVal As String)
        Try
            If XtraMessageBox.Show("PDF Format will be Open Do you Want to Continue ?", "Open", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                Try
                    Dim p As New Process
                    p.StartInfo.FileName = pcCodeVal
                    p.StartInfo.Verb = "Open"
                    p.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                    Dim b As Boolean
                    b = p.Start()
                Catch
                    Dim PnRes As DialogResult = XtraMessageBox.Show(Me, "PDF Viewer cannot find out .To View The Data Perform Acrobat Reader Installation ", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        Catch Ex As Exception
            msUtilities.HandleException(Ex, Me)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Gives IMenuDetails the main menu button for this form, frmMenu.mnuUTIRMMaster.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Menu = frmMenu.mnuUTIRMMaster
        End Get
    End Property

    ''' <summary>
    ''' When this form is maximized, frmMenu's logo picture, logo panel and motto label are sent to
    ''' the back so they do not cover it; the Minimized and Normal branch changes nothing.
    ''' </summary>
    Private Sub FrmutiRmmaster_SizeChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub

    ''' <summary>
    ''' Handler for GridRowDoubleClick; all the work is passed to MsGrid.GridViewDoubleClick with
    ''' this grid and form.
    ''' </summary>
    Private Sub GrVwRmMaster_DoubleClick() Handles Me.GridRowDoubleClick
        MsGrid.GridViewDoubleClick(GrVwRmMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    Private Sub FrmutiRmmaster_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Shortcuts work only outside add and edit modes, so typing P or N in a field while
        ' editing does not move to another record.
        If pcFrmMode <> "A" And pcFrmMode <> "E" Then
            If eventArgs.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf eventArgs.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf eventArgs.KeyCode = Keys.F1 Then
                ' F1 opens CCM.chm from the application folder at topic ID "17".
                Help.ShowHelp(Me, Application.StartupPath + "\CCM.chm", HelpNavigator.TopicId, "17")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handler for BrowseRequested. Unlike the search handler, it passes the whole return string to
    ''' DisplayEmployeeRecord without splitting it, and it always uses the returned position.
    ''' </summary>
    Private Sub SearchEmpDisplayGrid() Handles Me.BrowseRequested
        Dim frmSearch As New FrmCommonBrowse
        Dim ptSQlstring As String
        ptSQlstring = ""
        ptSQlstring = ptSQlstring + "SELECT PL_HRMS.MV_EMPLOYEE.EMPLOYEE_ID," + vbCrLf
        ptSQlstring = ptSQlstring + " PL_HRMS.MV_EMPLOYEE.EMPLOYEE_NAME," + vbCrLf
        ptSQlstring = ptSQlstring + " PL_HRMS.MV_EMPLOYEE.BRANCH_ID " + vbCrLf
        ptSQlstring = ptSQlstring + " FROM PL_HRMS.MV_EMPLOYEE" + vbCrLf
        If msUtilities.msDatabaseType = DBTYPE Then
            psRandno = CStr(Rnd())
            ptSQlstring = ptSQlstring + vbCrLf + "/* Rno : " + psRandno
            Logger.WriteLog(LogCategory.Information, "Before Encrypt : " + ptSQlstring)
            ptSQlstring = CommonCryptoEngine.EncryptSql(ptSQlstring, TRACEKEY)
            Logger.WriteLog(LogCategory.Information, "After Encrypt : " + ptSQlstring)
        End If

        With frmSearch
            .pcBrowFormCap = "Room Search"
            .pcColWidth = "Vill_Code=60,Vill_Name=300"
            .pcBrowQuery = ptSQlstring
            .pcBrowseInputString = ""
            Dim pnRes As DialogResult = .ShowDialog(Me)
            ' Under VB string comparison, Nothing also equals String.Empty, so both a cancel and
            ' an empty pick exit without moving.
            If .pcBrowRetString = String.Empty Then
                .Dispose()
                Exit Sub
            End If
            DisplayEmployeeRecord(frmSearch.pcBrowRetString)
            DNFillDisplay.Position = .pnNetPosition
            GrVwRmMaster.FocusedRowHandle = .pnNetPosition
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Fills the branch lookup the first time its handle is created. The DataSource check means a
    ''' re-created handle neither queries again nor adds a second column.
    ''' </summary>
    Private Sub CbBranchcode_HandleCreated(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CbBranchcode.HandleCreated
        Try
            Dim ptSQlstring As String
            ptSQlstring = ""
            Dim pcErrMsg As String = ""

            With CbBranchcode
                If .Properties.DataSource Is Nothing Then
                    ' Selects the code twice; the lookup shows one column and uses the code as
                    ' both display and value.
                    ptSQlstring = ptSQlstring + "select branch_ldc_code, branch_ldc_code from ldc_m_branch_master "
                    If msUtilities.msDatabaseType = DBTYPE Then
                        psRandno = CStr(Rnd())
                        ptSQlstring = ptSQlstring + vbCrLf + "/* Rno : " + psRandno
                        Logger.WriteLog(LogCategory.Information, "Before Encrypt : " + ptSQlstring)
                        ptSQlstring = CommonCryptoEngine.EncryptSql(ptSQlstring, TRACEKEY)
                        Logger.WriteLog(LogCategory.Information, "After Encrypt : " + ptSQlstring)
                    End If
                    Dim dtBranch As DataTable = MsData.msDataTable(ptSQlstring, gOraConfigFile, gOraSchemaName, gOraConnStrings(0), pcErrMsg, msUtilities.msDatabaseType)
                    ' If the query fails, DataSource stays Nothing, so the next handle creation
                    ' tries the load again.
                    If pcErrMsg.Trim.Substring(0, 2) <> "OK" Then
                        XtraMessageBox.Show(pcErrMsg.Substring(2).Trim, Application.ProductName & " - " & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    .Properties.DataSource = dtBranch.DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("branch_ldc_code", 20, "branch_ldc_code"))
                    .Properties.DisplayMember = "branch_ldc_code"
                    .Properties.ValueMember = "branch_ldc_code"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .SelectedText = 0
                End If
            End With
        Catch ex As Exception
            msUtilities.HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same one-time fill as the branch lookup, but for zone codes from ldc_m_zone_master.
    ''' </summary>
    Private Sub CbZone_HandleCreated(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CbZone.HandleCreated
        Try
            Dim ptSQlstring As String
            ptSQlstring = ""
            Dim pcErrMsg As String = ""

            With CbZone
                If .Properties.DataSource Is Nothing Then
                    ptSQlstring = ptSQlstring + "select zone_ldc_code, zone_ldc_code from ldc_m_zone_master "
                    If msUtilities.msDatabaseType = DBTYPE Then
                        psRandno = CStr(Rnd())
                        ptSQlstring = ptSQlstring + vbCrLf + "/* Rno : " + psRandno
                        Logger.WriteLog(LogCategory.Information, "Before Encrypt : " + ptSQlstring)
                        ptSQlstring = CommonCryptoEngine.EncryptSql(ptSQlstring, TRACEKEY)
                        Logger.WriteLog(LogCategory.Information, "After Encrypt : " + ptSQlstring)
                    End If
                    Dim dtZone As DataTable = MsData.msDataTable(ptSQlstring, gOraConfigFile, gOraSchemaName, gOraConnStrings(0), pcErrMsg, msUtilities.msDatabaseType)
                    ' A failure leaves the zone lookup unbound, so the next handle creation runs
                    ' the query again.
                    If pcErrMsg.Trim.Substring(0, 2) <> "OK" Then
                        XtraMessageBox.Show(pcErrMsg.Substring(2).Trim, Application.ProductName & " - " & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    .Properties.DataSource = dtZone.DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("zone_ldc_code", 20, "zone_ldc_code"))
                    .Properties.DisplayMember = "zone_ldc_code"
                    .Properties.ValueMember = "zone_ldc_code"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .SelectedText = 0
                End If
            End With
        Catch ex As Exception
            msUtilities.HandleException(ex, Me)
        End Try
    End Sub

End Class

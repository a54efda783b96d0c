' Lets the user review three reset lists (back office, CDSL and NSDL), mark rows through a flag
' column, and write each list to its own file on the server path before calling a web service that
' names all three files. Refresh loads the three DataTables and binds each to its grid, select-all
' boxes and grid edits change the flag column, and Save reads the same tables back out. Option
' Compare Text makes every = comparison between strings here case-insensitive, including the flag
' checks and the web service result prefix. The form can only be closed through the Exit link,
' which sets blnCloseAllowed before closing.
Option Compare Text
Imports System.IO
Imports System.Text
Imports DevExpress.XtraEditors
Public Class frmReset
    Dim clsCommon As New LDcommonFunctions
    ''' <summary>
    ''' Back office list. It is filled by Refresh and bound to grVwLDBackOffice, and it is Nothing
    ''' until the first Refresh.
    ''' </summary>
    Dim ldtblReset As DataTable
    ''' <summary>
    ''' CDSL list, bound to grVwLDCDSL despite its name. It is Nothing until Refresh runs.
    ''' </summary>
    Dim ldtblDisplayReset As DataTable
    ''' <summary>
    ''' NSDL list bound to grVwLDNSDL. It is Nothing until Refresh runs.
    ''' </summary>
    Dim nsdltblReset As DataTable
    ''' <summary>
    ''' Set only by Save, just before it is passed to the web service as the file type argument.
    ''' </summary>
    Dim strFileType As String
    ''' <summary>
    ''' Starts False, so FormClosing cancels every close until the Exit link confirms and sets it
    ''' True.
    ''' </summary>
    Dim blnCloseAllowed As Boolean
    ''' <summary>
    ''' Supplies getreset, which builds the query string that Refresh passes to LD_FetchData.
    ''' </summary>
    Dim cls As New TORVEDOR.clsUtility
    Public Sub New()
        ' Turns the shared wait state on before the controls are built. frmReset_Load turns the
        ' same key off, so the two calls must stay paired.
        WaitForm.Instance.SharedState(ResourceReader.RM(1213146), Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmReset_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Together with the disabled close button set in Load, this leaves the Exit link as the
        ' only way to close the form.
        If (Not blnCloseAllowed) Then e.Cancel = True
    End Sub

    Private Sub frmReset_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Greys out the window's close button. FormClosing still guards against any other close
        ' request.
        Call clsCommon.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        WaitForm.Instance.SharedState(ResourceReader.RM(1213146)) = False
    End Sub

    Private Sub grVwLDBackOffice_RowCellStyle(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwLDBackOffice.RowCellStyle
        ' The row is read straight from the table at index e.RowHandle, so the highlight follows
        ' the table's row order. Rows whose flag column equals RM(2193) are painted black on
        ' yellow, and rows with any other value keep the default look.
        If ldtblReset.Rows(e.RowHandle).Item(ResourceReader.RM(6235083)) = ResourceReader.RM(2193) Then
            e.Appearance.ForeColor = Color.Black
            e.Appearance.BackColor = Color.Yellow
        End If
    End Sub

    Private Sub grVwLDCDSL_RowCellStyle(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwLDCDSL.RowCellStyle
        ' Uses the same rule as the back office grid, applied to the CDSL table.
        If ldtblDisplayReset.Rows(e.RowHandle).Item(ResourceReader.RM(6235083)) = ResourceReader.RM(2193) Then
            e.Appearance.ForeColor = Color.Black
            e.Appearance.BackColor = Color.Yellow
        End If
    End Sub

    Private Sub grVwLDNSDL_RowCellStyle(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwLDNSDL.RowCellStyle
        ' Uses the same rule, applied to the NSDL table.
        If nsdltblReset.Rows(e.RowHandle).Item(ResourceReader.RM(6235083)) = ResourceReader.RM(2193) Then
            e.Appearance.ForeColor = Color.Black
            e.Appearance.BackColor = Color.Yellow
        End If
    End Sub

    Private Sub nchkNSDLSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nchkNSDLSelectAll.Click

        Dim ldlngCnt As Long

        Try
            ' When the grid is empty, the box is unchecked again so it cannot stay checked with
            ' nothing to select.
            If grVwLDNSDL.RowCount = 0 Then
                Dim ds As DialogResult

                ds = XtraMessageBox.Show(ResourceReader.RM(1815184), ResourceReader.RM(1127371) & Me.Text, MessageBoxButtons.OK)
                nchkNSDLSelectAll.Checked = False
                Exit Sub
            End If

            ' Checked sets every row's flag to RM(2134) and unchecked sets it to RM(2193). The
            ' loop runs over the table, not the visible view, so rows hidden by a grid filter
            ' change as well. Rows set to RM(2193) become highlighted through RowCellStyle.
            If nchkNSDLSelectAll.Checked Then
                For ldlngCnt = 0 To nsdltblReset.Rows.Count - 1
                    nsdltblReset.Rows(ldlngCnt)(ResourceReader.RM(6235083)) = ResourceReader.RM(2134)
                Next
            Else
                For ldlngCnt = 0 To nsdltblReset.Rows.Count - 1
                    nsdltblReset.Rows(ldlngCnt)(ResourceReader.RM(6235083)) = ResourceReader.RM(2193)
                Next
            End If
        Catch ex As Exception
            ModError.LogException(ex, Me)
        End Try

    End Sub

    Private Sub nchkCDSLSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nchkCDSLSelectAll.Click


        Dim ldlngCnt As Long

        Try
            ' Same empty-grid guard as the NSDL select-all, here for the CDSL grid.
            If grVwLDCDSL.RowCount = 0 Then
                XtraMessageBox.Show(ResourceReader.RM(1815184), ResourceReader.RM(1127371) & Me.Text, MessageBoxButtons.OK)
                nchkCDSLSelectAll.Checked = False
                Exit Sub
            End If

            ' Same checked and unchecked values as the NSDL select-all, applied to the CDSL table.
            If nchkCDSLSelectAll.Checked Then
                For ldlngCnt = 0 To ldtblDisplayReset.Rows.Count - 1
                    ldtblDisplayReset.Rows(ldlngCnt)(ResourceReader.RM(6235083)) = ResourceReader.RM(2134)
                Next
            Else
                For ldlngCnt = 0 To ldtblDisplayReset.Rows.Count - 1
                    ldtblDisplayReset.Rows(ldlngCnt)(ResourceReader.RM(6235083)) = ResourceReader.RM(2193)
                Next
            End If
        Catch ex As Exception
            ModError.LogException(ex, Me)
        End Try
    End Sub

    Private Sub hleExit_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleExit.OpenLink
        Try
            ' On Yes, blnCloseAllowed is set first so that the FormClosing handler lets Me.Close
            ' through, and the parent form's menus are enabled again. The exit action is audited
            ' on both Yes and No, because the audit call sits outside this If.
            If XtraMessageBox.Show(ResourceReader.RM(1800114), ResourceReader.RM(1391350) & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                blnCloseAllowed = True
                WindowsApplication1.frmCCM.mnucompparameter.Enabled = True
                WindowsApplication1.frmCCM.mnCompany.Enabled = True
                WindowsApplication1.frmCCM.mnumandatory.Enabled = True
                WindowsApplication1.frmCCM.mnuResetDisplay.Enabled = True
                Dispose(True)
                GC.Collect()
                GC.SuppressFinalize(Me)
                Me.Close()
            End If
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, WindowsApplication1.frmCCM.mnuResetDisplay)
        Catch ex As Exception
            ModError.LogException(ex, Me)
        End Try
    End Sub

    Private Sub hleSave_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleSave.OpenLink

        Dim strdisplay As String
        Dim strnsdl As String
        Try
            ' Save is refused only when all three grids are empty. If one or more have rows, all
            ' three files are still written, and an empty table produces a file holding just the
            ' footer line.
            If grVwLDBackOffice.RowCount = 0 And grVwLDCDSL.RowCount = 0 And grVwLDNSDL.RowCount = 0 Then
                Dim ds As DialogResult

                ds = XtraMessageBox.Show(ResourceReader.RM(1815184), ResourceReader.RM(1127371) & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            Dim ans As String
            ' Yes writes and uploads the files, Cancel resets the form, and No does nothing except
            ' the audit at the end.
            ans = XtraMessageBox.Show(ResourceReader.RM(1846678), ResourceReader.RM(1127371) & Me.Text, MessageBoxButtons.YesNoCancel) '13-Sep-2024

            If ans = vbYes Then
                Dim pszFileName As String = ResourceReader.RM(6235469)
                Dim pszFileName1 As String = ResourceReader.RM(6235500)
                Dim pszFileName2 As String = ResourceReader.RM(6235537)
                strFileType = ResourceReader.RM(149407)

                Dim fs As StreamWriter = Nothing
                Dim fs1 As StreamWriter = Nothing
                Dim fs2 As StreamWriter = Nothing
                Try
                    ' Each file is opened with append set to False, so an earlier file with the
                    ' same name is overwritten. All three are opened before any are written, so a
                    ' failure opening one leaves none filled.
                    fs = New StreamWriter(srv_path & ResourceReader.RM(61106) & pszFileName, False, System.Text.Encoding.Default)
                    fs1 = New StreamWriter(srv_path & ResourceReader.RM(61106) & pszFileName1, False, System.Text.Encoding.Default)
                    fs2 = New StreamWriter(srv_path & ResourceReader.RM(61106) & pszFileName2, False, System.Text.Encoding.Default)
                    ' Commits any pending grid edits in all three tables before the rows are read,
                    ' so the files hold the values now shown.
                    ldtblReset.AcceptChanges()
                    ldtblDisplayReset.AcceptChanges()
                    nsdltblReset.AcceptChanges()

                    strdisplay = ""
                    With ldtblReset
                        For cnt As Integer = 0 To ldtblReset.Rows.Count - 1
                            ' One line per row: six column values, each trimmed and each followed
                            ' by the RM(4386) separator, the last one included. With six columns
                            ' the line therefore holds six separators.
                            strdisplay = strdisplay & ldtblReset.Rows(cnt)(ResourceReader.RM(4893718)).ToString.Trim & ResourceReader.RM(4386) & ldtblReset.Rows(cnt)(ResourceReader.RM(6235083)).ToString.Trim & ResourceReader.RM(4386) & ldtblReset.Rows(cnt)(ResourceReader.RM(6145737)).ToString.Trim & ResourceReader.RM(4386) & ldtblReset.Rows(cnt)(ResourceReader.RM(6235574)).ToString.Trim & ResourceReader.RM(4386) & ldtblReset.Rows(cnt)(ResourceReader.RM(5739801)).ToString.Trim & ResourceReader.RM(4386) & ldtblReset.Rows(cnt)(ResourceReader.RM(6235599)).ToString.Trim & ResourceReader.RM(4386)
                            fs.WriteLine(strdisplay)
                            strdisplay = ""
                        Next
#Region "Mandatory for Footer"
                        ' A fixed footer line ends the file. The writer is closed here so the file
                        ' is complete before the FileExists checks below.
                        strdisplay = ResourceReader.RM(1846669)
                        fs.WriteLine(strdisplay)
                        fs.Close()
#End Region
                    End With

                    strdisplay = ""
                    With ldtblDisplayReset
                        For cnt As Integer = 0 To ldtblDisplayReset.Rows.Count - 1
                            ' Same six-column line layout as the back office file, written to the
                            ' second file.
                            strdisplay = strdisplay & ldtblDisplayReset.Rows(cnt)(ResourceReader.RM(4893718)).ToString.Trim & ResourceReader.RM(4386) & ldtblDisplayReset.Rows(cnt)(ResourceReader.RM(6235083)).ToString.Trim & ResourceReader.RM(4386) & ldtblDisplayReset.Rows(cnt)(ResourceReader.RM(6145737)).ToString.Trim & ResourceReader.RM(4386) & ldtblDisplayReset.Rows(cnt)(ResourceReader.RM(6235574)).ToString.Trim & ResourceReader.RM(4386) & ldtblDisplayReset.Rows(cnt)(ResourceReader.RM(5739801)).ToString.Trim & ResourceReader.RM(4386) & ldtblDisplayReset.Rows(cnt)(ResourceReader.RM(6235599)).ToString.Trim & ResourceReader.RM(4386)
                            fs1.WriteLine(strdisplay)
                            strdisplay = ""
                        Next
#Region "Mandatory for Footer"
                        strdisplay = ResourceReader.RM(1846669)
                        fs1.WriteLine(strdisplay)
                        fs1.Close()
#End Region
                    End With

                    strnsdl = ""
                    With nsdltblReset
                        For cnt As Integer = 0 To nsdltblReset.Rows.Count - 1
                            ' Same layout again for the NSDL table, written to the third file.
                            strnsdl = strnsdl & nsdltblReset.Rows(cnt)(ResourceReader.RM(4893718)).ToString.Trim & ResourceReader.RM(4386) & nsdltblReset.Rows(cnt)(ResourceReader.RM(6235083)).ToString.Trim & ResourceReader.RM(4386) & nsdltblReset.Rows(cnt)(ResourceReader.RM(6145737)).ToString.Trim & ResourceReader.RM(4386) & nsdltblReset.Rows(cnt)(ResourceReader.RM(6235574)).ToString.Trim & ResourceReader.RM(4386) & nsdltblReset.Rows(cnt)(ResourceReader.RM(5739801)).ToString.Trim & ResourceReader.RM(4386) & nsdltblReset.Rows(cnt)(ResourceReader.RM(6235599)).ToString.Trim & ResourceReader.RM(4386)
                            fs2.WriteLine(strnsdl)
                            strnsdl = ""
                        Next
#Region "Mandatory for Footer"
                        strnsdl = ResourceReader.RM(1846669)
                        fs2.WriteLine(strnsdl)
                        fs2.Close()
#End Region
                    End With

                    ' If any of the three files is missing, the method stops without a message,
                    ' without calling the web service and without auditing the save.
                    If FileExists(srv_path, pszFileName) = False Then
                        Exit Sub
                    Else
                        If FileExists(srv_path, pszFileName1) = False Then
                            Exit Sub
                        Else
                            If FileExists(srv_path, pszFileName2) = False Then
                                Exit Sub
                            End If
                        End If
                    End If

                    ' The arguments are added in a fixed order, each value joined to its RM
                    ' prefix: the arguments entry, file type, the three file names and
                    ' ClientMacId.
                    Dim arrList As New ArrayList
                    arrList.Add(ResourceReader.RM(68702))  'Arguments
                    arrList.Add(ResourceReader.RM(748119) & strFileType) 'FileType
                    arrList.Add(ResourceReader.RM(1846752) & pszFileName)  'XmlFileName
                    arrList.Add(ResourceReader.RM(1919689) & pszFileName1) 'RemoteFileName
                    arrList.Add(ResourceReader.RM(1919722) & pszFileName2) 'pszFileName2
                    arrList.Add(ResourceReader.RM(1846783) & ClientMacId) 'path/Id

                    Dim beerror As String = LD_callWebservice(ResourceReader.RM(6235624), arrList, gbytSecurityKey, psUserName, gstrClientMachineId(0), 1)

                    ' The first two characters of the result are a status code and the rest is the
                    ' message shown to the user. A result shorter than two characters makes
                    ' Substring throw, which the Catch below reports. On failure the method exits
                    ' before the save is audited.
                    If beerror.Substring(0, 2) = ResourceReader.RM(2104) Then   'success
                        XtraMessageBox.Show(beerror.Substring(2), ResourceReader.RM(1127371) & Me.Text, MessageBoxButtons.OK)
                    Else
                        XtraMessageBox.Show(beerror.Substring(2), ResourceReader.RM(1127371) & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If

                Catch ex As Exception
                    ' The error is logged and also shown, and Exit Sub skips the save audit. The
                    ' Finally block still runs.
                    ModError.LogException(ex, Me)
                    XtraMessageBox.Show(ex.Message, ResourceReader.RM(1127371) & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Finally
                    ' These calls close any writer that was still open when an exception was
                    ' raised. Writers already closed after their footer are closed again here.
                    If fs IsNot Nothing Then fs.Close()
                    If fs1 IsNot Nothing Then fs1.Close()
                    If fs2 IsNot Nothing Then fs2.Close()
                End Try
            ElseIf ans = vbCancel Then
                ' Cancel re-enables the four links and clears the three select-all boxes. It then
                ' sets every row in all three tables back to RM(2134), the same value a checked
                ' select-all gives.
                hleRefresh.Enabled = True
                hleSave.Enabled = True
                hleExcel.Enabled = True
                hleExit.Enabled = True
                nchkLDSelectAll.Checked = False
                nchkCDSLSelectAll.Checked = False
                nchkNSDLSelectAll.Checked = False

                Dim strCntLD As Long, strCntCD As Long, strCntND As Long
                For strCntLD = 0 To ldtblReset.Rows.Count - 1
                    ldtblReset.Rows(strCntLD)(ResourceReader.RM(6235083)) = ResourceReader.RM(2134)
                Next

                For strCntCD = 0 To ldtblDisplayReset.Rows.Count - 1
                    ldtblDisplayReset.Rows(strCntCD)(ResourceReader.RM(6235083)) = ResourceReader.RM(2134)
                Next

                For strCntND = 0 To nsdltblReset.Rows.Count - 1
                    nsdltblReset.Rows(strCntND)(ResourceReader.RM(6235083)) = ResourceReader.RM(2134)
                Next
            End If
            ' This runs after a successful web service call, after Cancel and after No, but not on
            ' any of the early exits above.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, WindowsApplication1.frmCCM.mnuResetDisplay)
        Catch ex As Exception
            ModError.LogException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Back office version of the select-all logic. It has the same empty-grid guard and the same
    ''' two flag values as the NSDL and CDSL boxes.
    ''' </summary>
    Private Sub nchkLDSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nchkLDSelectAll.Click
        Dim ldlngCnt As Long

        Try
            If grVwLDBackOffice.RowCount = 0 Then
                Dim ds As DialogResult

                ds = XtraMessageBox.Show(ResourceReader.RM(1815184), ResourceReader.RM(1127371) & Me.Text, MessageBoxButtons.OK)
                nchkLDSelectAll.Checked = False
                Exit Sub
            End If

            If nchkLDSelectAll.Checked Then
                For ldlngCnt = 0 To ldtblReset.Rows.Count - 1
                    ldtblReset.Rows(ldlngCnt)(ResourceReader.RM(6235083)) = ResourceReader.RM(2134)
                Next
            Else
                For ldlngCnt = 0 To ldtblReset.Rows.Count - 1
                    ldtblReset.Rows(ldlngCnt)(ResourceReader.RM(6235083)) = ResourceReader.RM(2193)
                Next
            End If
        Catch ex As Exception
            ModError.LogException(ex, Me)
        End Try
    End Sub

    Private Sub hleRefresh_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleRefresh.OpenLink
        Try
            Dim qrystr As String
            Dim strError As String = ""

            ' The second argument picks the list: 1 for back office, 2 for CDSL, 3 for NSDL. The
            ' table variable is always replaced and the grid rebound to it.
            qrystr = cls.getreset(iSysGuid, 1, gArrCompany(16), ResourceReader.RM(2193), giErrorFlag)

            ' Each call replaces the table object, so grid styling and select-all work on the new
            ' table after rebinding. An exception at any of the three steps skips the remaining
            ' lists and the audit.
            ldtblReset = LD_FetchData(qrystr, gbytSecurityKey, psUserName, gstrClientMachineId(0), strError, giErrorFlag)

            grConLDBackOffice.DataSource = ldtblReset.DefaultView
            ' Column settings are applied only when rows came back. Column 1 is the editable
            ' Boolean flag column and column 0 is read-only.
            If ldtblReset.Rows.Count > 0 Then
                grVwLDBackOffice.Columns(1).UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
                grVwLDBackOffice.Columns(0).OptionsColumn.AllowEdit = False ' Display Field
                grVwLDBackOffice.Columns(1).OptionsColumn.AllowEdit = True ' Mandatory Field

                grVwLDBackOffice.Columns(0).Width = 379
                grVwLDBackOffice.Columns(1).Width = 95

            End If

            qrystr = cls.getreset(iSysGuid, 2, gArrCompany(16), ResourceReader.RM(2193), giErrorFlag)

            ldtblDisplayReset = LD_FetchData(qrystr, gbytSecurityKey, psUserName, gstrClientMachineId(0), strError, giErrorFlag)

            grConLDCDSL.DataSource = ldtblDisplayReset.DefaultView
            ' Same column setup as the back office grid, applied to the CDSL grid.
            If ldtblDisplayReset.Rows.Count > 0 Then
                grVwLDCDSL.Columns(1).UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
                grVwLDCDSL.Columns(0).OptionsColumn.AllowEdit = False ' Display Field
                grVwLDCDSL.Columns(1).OptionsColumn.AllowEdit = True ' Mandatory Field

                grVwLDCDSL.Columns(0).Width = 379
                grVwLDCDSL.Columns(1).Width = 95

            End If

            qrystr = cls.getreset(iSysGuid, 3, gArrCompany(16), ResourceReader.RM(2193), giErrorFlag)

            nsdltblReset = LD_FetchData(qrystr, gbytSecurityKey, psUserName, gstrClientMachineId(0), strError, giErrorFlag)

            grConLDNSDL.DataSource = nsdltblReset.DefaultView
            ' Same column setup again, applied to the NSDL grid.
            If nsdltblReset.Rows.Count > 0 Then
                grVwLDNSDL.Columns(1).UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
                grVwLDNSDL.Columns(0).OptionsColumn.AllowEdit = False ' Display Field
                grVwLDNSDL.Columns(1).OptionsColumn.AllowEdit = True ' Mandatory Field

                grVwLDNSDL.Columns(0).Width = 379
                grVwLDNSDL.Columns(1).Width = 95

            End If
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, WindowsApplication1.frmCCM.mnuResetDisplay)
        Catch ex As Exception
            ModError.LogException(ex, Me)
        End Try
    End Sub

    Private Sub frmReset_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Ctrl+S, Ctrl+R, Ctrl+C and Ctrl+X call ShowBrowser on the Save, Refresh, Excel and
            ' Exit links. F1 opens the help file under the startup path at topic RM(6235661).
            If e.Control And e.KeyCode = Keys.S Then
                hleSave.ShowBrowser()
            ElseIf e.Control And (e.KeyCode = Keys.R) Then
                hleRefresh.ShowBrowser()
            ElseIf e.Control And e.KeyCode = Keys.C Then
                hleExcel.ShowBrowser()
            ElseIf e.Control And e.KeyCode = Keys.X Then
                hleExit.ShowBrowser()
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & ResourceReader.RM(809727), HelpNavigator.TopicId, ResourceReader.RM(6235661))
            End If
        Catch ex As Exception
            ModError.LogException(ex, Me)
        End Try
    End Sub

    Private Sub frmReset_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' When the form is maximized, the parent form's logo and motto controls are sent to the
        ' back so they do not sit over it. Minimized and normal states do nothing.
        If Me.WindowState = FormWindowState.Maximized Then
            WindowsApplication1.frmCCM.PicApexLogo.SendToBack()
            WindowsApplication1.frmCCM.PnlCntrApexlogo.SendToBack()
            WindowsApplication1.frmCCM.lblapexMoto.SendToBack()
            WindowsApplication1.frmCCM.PnlApexMoto.SendToBack()
        ElseIf (Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal) Then
        End If
    End Sub

    Private Sub hleExcel_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleExcel.OpenLink
        ' Exports all three grid views in one call, passing the three RM names in the same order
        ' as the grids.
        Call ExportToExcel(New DevExpress.XtraGrid.Views.Grid.GridView() {grVwLDBackOffice, grVwLDCDSL, grVwLDNSDL}, Me, True, Nothing, New String() {ResourceReader.RM(6235670), ResourceReader.RM(6235687), ResourceReader.RM(6235708)}, False, True)
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, WindowsApplication1.frmCCM.mnuResetDisplay)
    End Sub
End Class

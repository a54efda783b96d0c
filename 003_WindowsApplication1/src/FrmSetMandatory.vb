' Three grids list fields for a back office section, a CDSL section and an NSDL section, and let
' the user flag each row's MANDATORY value as "Y" or "N"; flagged rows are painted yellow. Refresh
' fills the three DataTables from queries built by getreset, and each grid binds to its table's
' DefaultView, so edits and the select-all boxes change the same rows. Save needs all three tables
' loaded: it writes each to a delimited CSV under gstrFilePath, sends the three files by FTP_File
' in turn, then records an audit trail. The form can only be closed through the exit link, which
' sets the flag FormClosing checks. With Option Compare Text, string comparisons here ignore case,
' so a MANDATORY value of "y" also matches "Y".
Option Compare Text
Imports System.IO
Imports DevExpress.XtraEditors
Public Class FrmSetMandatory
    Private objCommonFun As New LDcommonFunctions
    ''' <summary>
    ''' Tables behind the three grids; each stays Nothing until the first refresh, so the style
    ''' handlers test for Nothing first.
    ''' </summary>
    Private dtBackOffice As DataTable
    Private dtCDSL As DataTable
    Private dtNSDL As DataTable
    Dim strFileName As String
    ''' <summary>
    ''' Starts False, and FormClosing cancels every close while it stays False; only a confirmed
    ''' exit sets it True.
    ''' </summary>
    Dim bIsFormOpen As Boolean
    Dim ObjClsUtility As New TORVEDOR.clsUtility
    ''' <summary>
    ''' The wait form is raised before InitializeComponent and lowered only at the end of Load.
    ''' </summary>
    Sub New()
        WaitForm.Instance(Me) = True
        InitializeComponent()
    End Sub

#Region "Form Events"

    ''' <summary>
    ''' Blocks the title-bar close and any other close request until hleExit_OpenLink has set
    ''' bIsFormOpen.
    ''' </summary>
    Private Sub frmlogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bIsFormOpen = False Then
            e.Cancel = True
        End If
    End Sub
    Private Sub frmSetmandatoryfld_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        objCommonFun.LD_DisableCloseButton(Handle)
        Me.Top = 0
        Me.Left = 0
        ' KeyPreview lets the form's KeyDown handler see the Ctrl shortcuts and F1 even when a
        ' grid or editor has focus.
        Me.KeyPreview = True
        WaitForm.Instance(Me) = False
    End Sub

    Private Sub grVwLDBackOffice_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwLDBackOffice.RowCellStyle
        Try
            If dtBackOffice IsNot Nothing Then
                Select Case True
                    ' Negative row handles, such as the auto-filter row, are skipped. The handle's
                    ' row is then read through the view.
                    Case e.RowHandle >= 0
                        Select Case grVwLDBackOffice.GetDataRow(e.RowHandle).Item("MANDATORY")
                            Case "Y"
                                e.Appearance.ForeColor = Color.Black
                                e.Appearance.BackColor = Color.Yellow
                        End Select
                End Select
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub grVwLDCDSL_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwLDCDSL.RowCellStyle
        Try
            If dtCDSL IsNot Nothing Then
                Select Case True
                    Case e.RowHandle >= 0
                        ' A "Y" row gets the same highlight as in the back office grid; any other
                        ' value keeps the default look.
                        Select Case grVwLDCDSL.GetDataRow(e.RowHandle).Item("MANDATORY")
                            Case "Y"
                                e.Appearance.ForeColor = Color.Black
                                e.Appearance.BackColor = Color.Yellow
                        End Select
                End Select
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Acts on every row of dtCDSL, not only the rows the view shows, so rows hidden by a filter
    ''' change too.
    ''' </summary>
    Private Sub nchkCDSLSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles nchkCDSLSelectAll.Click
        Try
            Select Case grVwLDCDSL.RowCount
                ' With no rows there is nothing to change, so the box is cleared again after the
                ' message.
                Case 0
                    Dim DR As DialogResult
                    DR = XtraMessageBox.Show(preMsgNoData, preMsgCaption & Me.Text, MessageBoxButtons.OK)
                    nchkCDSLSelectAll.Checked = False
                Case Else
                    Dim nRowCount As Int64
                    ' A checked box writes "N" into every row and an unchecked box writes "Y"; the
                    ' grid shows the change through its bound DefaultView.
                    If nchkCDSLSelectAll.Checked = True Then
                        For nRowCount = 0 To dtCDSL.Rows.Count - 1
                            dtCDSL.Rows(nRowCount).Item("MANDATORY") = "N"
                        Next
                    Else
                        For nRowCount = 0 To dtCDSL.Rows.Count - 1
                            dtCDSL.Rows(nRowCount).Item("MANDATORY") = "Y"
                        Next
                    End If
            End Select
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Works like the CDSL select-all, on dtNSDL and its own check box.
    ''' </summary>
    Private Sub nchkNSDLSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles nchkNSDLSelectAll.Click
        Try
            Select Case grVwLDNSDL.RowCount
                Case 0
                    Dim DR As DialogResult
                    DR = XtraMessageBox.Show(preMsgNoData, preMsgCaption & Me.Text, MessageBoxButtons.OK)
                    nchkNSDLSelectAll.Checked = False
                Case Else
                    Dim nRowCount As Int64
                    If nchkNSDLSelectAll.Checked = True Then
                        For nRowCount = 0 To dtNSDL.Rows.Count - 1
                            dtNSDL.Rows(nRowCount).Item("MANDATORY") = "N"
                        Next
                    Else
                        For nRowCount = 0 To dtNSDL.Rows.Count - 1
                            dtNSDL.Rows(nRowCount).Item("MANDATORY") = "Y"
                        Next
                    End If
            End Select

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub grVwLDNSDL_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwLDNSDL.RowCellStyle
        Try
            If dtNSDL IsNot Nothing Then
                Select Case True
                    Case e.RowHandle >= 0
                        Select Case grVwLDNSDL.GetDataRow(e.RowHandle).Item("MANDATORY")
                            Case "Y"
                                e.Appearance.ForeColor = Color.Black
                                e.Appearance.BackColor = Color.Yellow
                        End Select
                End Select
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the CDSL select-all, on dtBackOffice and its own check box.
    ''' </summary>
    Private Sub nchkLDSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles nchkLDSelectAll.Click
        Try
            Select Case grVwLDBackOffice.RowCount
                Case 0
                    Dim DR As DialogResult
                    DR = XtraMessageBox.Show(preMsgNoData, preMsgCaption & Me.Text, MessageBoxButtons.OK)
                    nchkLDSelectAll.Checked = False
                Case Else
                    Dim nRowCount As Int64
                    If nchkLDSelectAll.Checked = True Then
                        For nRowCount = 0 To dtBackOffice.Rows.Count - 1
                            dtBackOffice.Rows(nRowCount).Item("MANDATORY") = "N"
                        Next
                    Else
                        For nRowCount = 0 To dtBackOffice.Rows.Count - 1
                            dtBackOffice.Rows(nRowCount).Item("MANDATORY") = "Y"
                        Next
                    End If
            End Select

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub hleExit_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleExit.OpenLink
        Try
            ' Only a Yes answer closes the form; on No the form stays open, but the exit action is
            ' still registered after the Select.
            Select Case XtraMessageBox.Show("Are you sure you want to exit?", "Confirmation -> " & Me.Text, MessageBoxButtons.YesNo)
                Case Windows.Forms.DialogResult.Yes
                    ' Setting the flag first lets FormClosing accept the close that follows.
                    bIsFormOpen = True
                    ' Menu items on the main form are re-enabled so the user can open these
                    ' screens again.
                    frmMain.mnucompparameter.Enabled = True
                    frmMain.mnCompany.Enabled = True
                    frmMain.mnumandatory.Enabled = True
                    frmMain.mnuResetDisplay.Enabled = True
                    Me.Dispose(True)
                    GC.Collect()
                    GC.SuppressFinalize(Me)
                    Me.Close()
                    ' The shared connection gcConn is disposed along with the form.
                    gcConn.Dispose()
            End Select
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMain.mnumandatory)
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub hleExcel_OpenLink(sender As System.Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleExcel.OpenLink
        ' All three views go to one export, titled by the matching entries of the string array in
        ' the same order.
        LD_ExportToExcel(New DevExpress.XtraGrid.Views.Grid.GridView() {grVwLDBackOffice, grVwLDCDSL, grVwLDNSDL}, Me, True, Nothing, New String() {"BACKOFFICE FIELDS", "CENTRAL DSL POA", "CENTRALA NSDL POA"}, False, True)

        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, frmMain.mnumandatory)
    End Sub

    Private Sub hleSave_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleSave.OpenLink
        Try
            ' Or is not short-circuiting, so all three counts are read; an empty grid in any
            ' section stops the save before any file is written.
            If grVwLDBackOffice.RowCount = 0 Or grVwLDCDSL.RowCount = 0 Or grVwLDNSDL.RowCount = 0 Then
                Dim Dr As DialogResult
                Dr = XtraMessageBox.Show(preMsgNoData, preMsgCaption & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The DialogResult is turned into its numeric text: Yes is 6 and Cancel is 2, while No
            ' (7) matches neither branch and leaves everything as it is.
            Dim DRResult As String = XtraMessageBox.Show("Are You Sure You want to set Mandatory Fields?", preMsgCaption & Me.Text, MessageBoxButtons.YesNoCancel)
            If DRResult = "6" Then
                WaitForm.Instance(Me) = True
                Dim strFilePath As String = "TO_NCL"
                Dim strPath As String
                Dim strPath1 As String
                Dim strPath2 As String

                ' Each name is TO_NCL plus the eight-digit yyyyMMdd date plus LD.csv; NSDL or CDSL
                ' goes after the prefix for the depository files, so the back office file has no
                ' section tag.
                strPath = strFilePath & Now.ToString("yyyyMMdd") & "LD.csv"
                strPath1 = strFilePath & "NSDL" & Now.ToString("yyyyMMdd") & "LD.csv"
                strPath2 = strFilePath & "CDSL" & Now.ToString("yyyyMMdd") & "LD.csv"
                ' The name recorded in the audit trail as FILENAME.
                strFileName = "MND"

                ' Files are overwritten, not appended, in the system's default ANSI encoding. sw1
                ' takes strPath2, the CDSL name, and sw2 takes strPath1, the NSDL name, so each
                ' file holds the section its name carries.
                Dim sw As StreamWriter = New StreamWriter(gstrFilePath & Path.AltDirectorySeparatorChar & strPath, False, System.Text.Encoding.Default)
                Dim sw1 As StreamWriter = New StreamWriter(gstrFilePath & Path.AltDirectorySeparatorChar & strPath2, False, System.Text.Encoding.Default)
                Dim sw2 As StreamWriter = New StreamWriter(gstrFilePath & Path.AltDirectorySeparatorChar & strPath1, False, System.Text.Encoding.Default)
                ' AcceptChanges marks all rows Unchanged; the values written below are the current
                ' ones either way.
                dtBackOffice.AcceptChanges()
                dtCDSL.AcceptChanges()
                dtNSDL.AcceptChanges()
                Dim sData As String
                Dim T As Integer
                sData = ""
                ' Each row becomes one line of six trimmed fields in a fixed order, joined by
                ' DELIMETER: BKUPDTEXT, MANDATORY, BKUPDTMFNAME, BKUPDTPOAFREEZE, BKUPDTFLDWTH,
                ' BKUPDTISVALUEDISP.
                For T = 0 To dtBackOffice.Rows.Count - 1
                    sData = sData & dtBackOffice.Rows(T)("BKUPDTEXT").ToString.Trim & DELIMETER _
                            & dtBackOffice.Rows(T)("MANDATORY").ToString.Trim & DELIMETER _
                            & dtBackOffice.Rows(T)("BKUPDTMFNAME").ToString.Trim & DELIMETER _
                            & dtBackOffice.Rows(T)("BKUPDTPOAFREEZE").ToString.Trim & DELIMETER _
                            & dtBackOffice.Rows(T)("BKUPDTFLDWTH").ToString.Trim & DELIMETER _
                            & dtBackOffice.Rows(T)("BKUPDTISVALUEDISP").ToString.Trim
                    sw.WriteLine(sData)
                    sData = ""
                Next T
                ' An END_OF_FILE line closes every file after its data rows.
                sData = END_OF_FILE
                sw.WriteLine(sData)
                sw.Close()

                sData = ""
                ' The CDSL table goes to sw1 in the same six-field layout.
                For T = 0 To dtCDSL.Rows.Count - 1
                    sData = sData & dtCDSL.Rows(T)("BKUPDTEXT").ToString.Trim & DELIMETER _
                            & dtCDSL.Rows(T)("MANDATORY").ToString.Trim & DELIMETER _
                            & dtCDSL.Rows(T)("BKUPDTMFNAME").ToString.Trim & DELIMETER _
                            & dtCDSL.Rows(T)("BKUPDTPOAFREEZE").ToString.Trim & DELIMETER _
                            & dtCDSL.Rows(T)("BKUPDTFLDWTH").ToString.Trim & DELIMETER _
                            & dtCDSL.Rows(T)("BKUPDTISVALUEDISP").ToString.Trim
                    sw1.WriteLine(sData)
                    sData = ""
                Next T
                sData = END_OF_FILE
                sw1.WriteLine(sData)
                sw1.Close()

                sData = ""
                ' The NSDL table goes to sw2 in the same layout.
                For T = 0 To dtNSDL.Rows.Count - 1
                    sData = sData & dtNSDL.Rows(T)("BKUPDTEXT").ToString.Trim & DELIMETER _
                            & dtNSDL.Rows(T)("MANDATORY").ToString.Trim & DELIMETER _
                            & dtNSDL.Rows(T)("BKUPDTMFNAME").ToString.Trim & DELIMETER _
                            & dtNSDL.Rows(T)("BKUPDTPOAFREEZE").ToString.Trim & DELIMETER _
                            & dtNSDL.Rows(T)("BKUPDTFLDWTH").ToString.Trim & DELIMETER _
                            & dtNSDL.Rows(T)("BKUPDTISVALUEDISP").ToString.Trim
                    sw2.WriteLine(sData)
                    sData = ""
                Next T
                sData = END_OF_FILE
                sw2.WriteLine(sData)
                sw2.Close()

                ' Files are sent in the order back office, NSDL, CDSL. The first failure lowers
                ' the wait form and leaves, so later files are not sent and no audit trail is
                ' written, though the local files stay on disk.
                If Not FTP_File(gstrFilePath, strPath) Then WaitForm.Instance(Me) = False : Exit Sub 'ftp file
                If Not FTP_File(gstrFilePath, strPath1) Then WaitForm.Instance(Me) = False : Exit Sub 'ftp file
                If Not FTP_File(gstrFilePath, strPath2) Then WaitForm.Instance(Me) = False : Exit Sub 'ftp file

                Dim arlinsert As New ArrayList

                ' The first entry names the audit action; the rest are KEY:value pairs naming the
                ' file tag, the three file names and the company id.
                arlinsert.Add("MANSETTINGS")
                arlinsert.Add("FILENAME:" & strFileName)
                arlinsert.Add("ADCDATE:" & strPath)
                arlinsert.Add("ADNSDLDATE:" & strPath1)
                arlinsert.Add("ADCDSLDATE:" & strPath2)
                arlinsert.Add("COMPID:" & gstrCOMPID)

                Dim strinsmsg As String = oDBEngine.funcCreateAuditTrail(gPOA, arlinsert, xMod, PrevMonth, Year, gDtFrom, gDtTo)
                WaitForm.Instance(Me) = False

                ' The reply carries a two-character status; "OK" means success, and the text after
                ' those two characters is shown in both cases.
                If strinsmsg.Substring(0, 2) <> "OK" Then
                    Dim Dr As DialogResult
                    Dr = XtraMessageBox.Show(strinsmsg.Substring(2), preMsgCaption & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Dim Dr As DialogResult
                    Dr = XtraMessageBox.Show(strinsmsg.Substring(2), preMsgCaption & Me.Text, MessageBoxButtons.OK)
                End If
                arlinsert.Clear()
            ElseIf DRResult = "2" Then
                hleRefresh.Enabled = True
                hleSave.Enabled = True
                hleExcel.Enabled = True
                hleExit.Enabled = True
                nchkLDSelectAll.Checked = False
                nchkCDSLSelectAll.Checked = False
                nchkNSDLSelectAll.Checked = False

                Dim rRowCount As Int64
                For rRowCount = 0 To dtBackOffice.Rows.Count - 1
                    dtBackOffice.Rows(rRowCount).Item("MANDATORY") = "N"
                Next
                For rRowCount = 0 To dtCDSL.Rows.Count - 1
                    dtCDSL.Rows(rRowCount).Item("MANDATORY") = "N"
                Next
                For rRowCount = 0 To dtNSDL.Rows.Count - 1
                    dtNSDL.Rows(rRowCount).Item("MANDATORY") = "N"
                Next
            End If
            ' Reached for Yes, No and Cancel alike, so a save action is registered even when
            ' nothing was written.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, frmMain.mnumandatory)
        Catch ex As Exception
            ' The wait form is lowered here too, because an exception can be raised while it is up
            ' during the save.
            WaitForm.Instance(Me) = False
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub hleRefresh_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleRefresh.OpenLink
        Try
            ' The same call with section 1, 2 and 3 builds the back office, CDSL and NSDL queries,
            ' each with parameter 16 and "N".
            Dim strSQL As String = ObjClsUtility.getreset(gcConn, 1, CStr(gArrParameters(16)), "N", gDBOption)
            Dim ErrMsg As String = ""
            dtBackOffice = oDBEngine.GetDataTable(strSQL, gDBUser, gDBPassword, gDBSources(0), ErrMsg, gDBOption)
            ' Each grid is rebound on every refresh; its columns are set up only when rows
            ' come back.
            grConLDBackOffice.DataSource = dtBackOffice.DefaultView
            If dtBackOffice.Rows.Count > 0 Then

                ' The second column, the flag column, is the only editable one; the first column
                ' is fixed at 379 pixels and read-only.
                grVwLDBackOffice.Columns(1).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                grVwLDBackOffice.Columns(0).OptionsColumn.AllowEdit = False
                grVwLDBackOffice.Columns(1).OptionsColumn.AllowEdit = True
                grVwLDBackOffice.Columns(0).Width = 379
                grVwLDBackOffice.Columns(1).Width = 95
            End If
            ' The CDSL table is loaded and laid out the same way as the back office table.
            strSQL = ObjClsUtility.getreset(gcConn, 2, CStr(gArrParameters(16)), "N", gDBOption)
            dtCDSL = oDBEngine.GetDataTable(strSQL, gDBUser, gDBPassword, gDBSources(0), ErrMsg, gDBOption)
            grConLDCDSL.DataSource = dtCDSL.DefaultView
            If dtCDSL.Rows.Count > 0 Then
                grVwLDCDSL.Columns(1).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                grVwLDCDSL.Columns(0).OptionsColumn.AllowEdit = False
                grVwLDCDSL.Columns(1).OptionsColumn.AllowEdit = True
                grVwLDCDSL.Columns(0).Width = 379
                grVwLDCDSL.Columns(1).Width = 95
            End If
            strSQL = ObjClsUtility.getreset(gcConn, 3, CStr(gArrParameters(16)), "N", gDBOption)
            ' The error text is cleared before the NSDL load only; the CDSL load reuses whatever
            ' the back office load left in it.
            ErrMsg = String.Empty
            dtNSDL = oDBEngine.GetDataTable(strSQL, gDBUser, gDBPassword, gDBSources(0), ErrMsg, gDBOption)
            grConLDNSDL.DataSource = dtNSDL.DefaultView
            If dtNSDL.Rows.Count > 0 Then
                grVwLDNSDL.Columns(1).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                grVwLDNSDL.Columns(0).OptionsColumn.AllowEdit = False
                grVwLDNSDL.Columns(1).OptionsColumn.AllowEdit = True
                grVwLDNSDL.Columns(0).Width = 379
                grVwLDNSDL.Columns(1).Width = 95
            End If
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMain.mnumandatory)
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub frmSetmandatoryfld_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Select Case True runs the first case that holds. Each shortcut calls ShowBrowser on
            ' its link, which raises the same OpenLink handler as a click, so Ctrl+S still asks
            ' for confirmation.
            Select Case True
                Case e.Control And e.KeyCode = Keys.S
                    hleSave.ShowBrowser()
                Case e.Control And e.KeyCode = Keys.R
                    hleRefresh.ShowBrowser()
                Case e.Control And e.KeyCode = Keys.E
                    hleExcel.ShowBrowser()
                Case e.Control And e.KeyCode = Keys.X
                    hleExit.ShowBrowser()
                Case e.KeyCode = Keys.F1
                    ' F1 opens the SetMandatory topic in Help.chm under the Resources folder of
                    ' the start-up path.
                    Help.ShowHelp(Me, Application.StartupPath & "/Resources/Help.chm", HelpNavigator.TopicId, "SetMandatory")
            End Select
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub frmSetmandatoryfld_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        Try
            ' Only a maximized window moves the main form's logo and motto controls to the back of
            ' their z-order; other sizes leave them as they are.
            If Me.WindowState = FormWindowState.Maximized Then
                frmMain.PicApexLogo.SendToBack()
                frmMain.PnlCntrApexlogo.SendToBack()
                frmMain.lblapexMoto.SendToBack()
                frmMain.PnlApexMoto.SendToBack()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

#End Region
End Class

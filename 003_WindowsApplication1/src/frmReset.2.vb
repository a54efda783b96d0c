' Loads the mandatory-field settings of the LD, CDSL and NSDL programs into three grids, lets the
' user clear or set each row's mandatory flag, and sends the result to the server. Refresh fills
' the three DataTables that the row-style, select-all and save handlers all read, so Refresh must
' run before those handlers have rows to act on. Save writes each table to a local CSV file, sends
' the files by Ftptransfer, then calls the stored procedure Sp_Resetuser with the file names.
' Option Compare Text makes the "Y"/"N" string tests here case-insensitive.
Option Compare Text
Imports System.IO
Public Class frmReset
    ''' <summary>
    ''' Used only on load, to disable the window's close button, so the Exit link is the one way
    ''' out.
    ''' </summary>
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Rows for the LD program, filled by Refresh; each row carries the CCONTROLCAPTION,
    ''' NMANDATORY, CCONTROLTYPE, NCOLUMNINDEX, CPROGRAMSELECTED and CCONTROLNAME columns that Save
    ''' writes out in that order.
    ''' </summary>
    Dim moLDViewGrid As DataTable
    Dim moCDSLViewGrid As DataTable
    Dim moNSDLViewGrid As DataTable
    ''' <summary>
    ''' Set to "U" by Save just before it is passed as the icuact parameter of the stored procedure.
    ''' </summary>
    Dim mCucat As String
    ''' <summary>
    ''' Gate for FormClosing: it stays False until the user confirms Exit, so every other close
    ''' attempt is cancelled.
    ''' </summary>
    Dim IsExiting As Boolean
    Public Sub New()
        MyBase.New
        ' The wait form is shown before the controls are built and is hidden again at the end of
        ' the Load handler.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
#Region "FORM EVENTS"
    Private Sub frmReset_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close that does not come through a confirmed Exit is cancelled, which keeps the menu
        ' items that Exit re-enables from staying disabled.
        If IsExiting = False Then
            e.Cancel = True
        End If
    End Sub
    Private Sub frmReset_Load(sender As Object, e As EventArgs) Handles Me.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        WaitForm.Instance("Loading...") = False
    End Sub
    Private Sub grVwLDBackOffice_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwLDBackOffice.RowCellStyle
        ' The view's row handle is used directly as an index into the DataTable, and the test is
        ' case-insensitive under Option Compare Text, so "y" also highlights the row.
        If moLDViewGrid.Rows(e.RowHandle)("NMANDATORY") = "Y" Then
            e.Appearance.ForeColor = Color.Black
            e.Appearance.BackColor = Color.Yellow
        End If
    End Sub
    Private Sub grVwLDCDSL_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwLDCDSL.RowCellStyle
        ' Same highlight rule as the LD grid, applied to the CDSL table.
        If moCDSLViewGrid.Rows(e.RowHandle)("NMANDATORY") = "Y" Then
            e.Appearance.ForeColor = Color.Black
            e.Appearance.BackColor = Color.Yellow
        End If
    End Sub
    Private Sub grVwLDNSDL_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwLDNSDL.RowCellStyle
        ' Same highlight rule as the LD grid, applied to the NSDL table.
        If moNSDLViewGrid.Rows(e.RowHandle)("NMANDATORY") = "Y" Then
            e.Appearance.ForeColor = Color.Black
            e.Appearance.BackColor = Color.Yellow
        End If
    End Sub
    Private Sub nchkNSDLSelectAll_Click(sender As Object, e As EventArgs) Handles nchkNSDLSelectAll.Click
        Dim liCount As Long
        Try
            ' With no rows loaded the box is unticked again, so it never shows a state that
            ' matches no data.
            If grVwLDNSDL.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No Details Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                nchkNSDLSelectAll.Checked = False
                Return
            Else
                ' The sense is inverted: a ticked box clears NMANDATORY to "N" on every row, an
                ' unticked box sets every row back to "Y"; the rows then lose or regain their
                ' yellow highlight.
                If nchkNSDLSelectAll.Checked = True Then
                    For liCount = 0 To moNSDLViewGrid.Rows.Count - 1
                        moNSDLViewGrid.Rows(liCount)("NMANDATORY") = "N"
                    Next
                Else
                    For liCount = 0 To moNSDLViewGrid.Rows.Count - 1
                        moNSDLViewGrid.Rows(liCount)("NMANDATORY") = "Y"
                    Next
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub nchkCDSLSelectAll_Click(sender As Object, e As EventArgs) Handles nchkCDSLSelectAll.Click
        Dim liCount As Long
        Try
            ' CDSL version of the select-all toggle: empty grid resets the box, ticked sets every
            ' row to "N", unticked to "Y".
            If grVwLDCDSL.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No Details Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                nchkCDSLSelectAll.Checked = False
                Return
            Else
                If nchkCDSLSelectAll.Checked = True Then
                    For liCount = 0 To moCDSLViewGrid.Rows.Count - 1
                        moCDSLViewGrid.Rows(liCount)("NMANDATORY") = "N"
                    Next
                Else
                    For liCount = 0 To moCDSLViewGrid.Rows.Count - 1
                        moCDSLViewGrid.Rows(liCount)("NMANDATORY") = "Y"
                    Next
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub hleExit_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleExit.OpenLink
        Try
            ' Only a Yes answer sets IsExiting and re-enables the menu entries; a No leaves the
            ' form open.
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                frmMenu.mnucompparameter.Enabled = True
                frmMenu.mnCompany.Enabled = True
                frmMenu.mnumandatory.Enabled = True
                frmMenu.mnuResetDisplay.Enabled = True
                Me.Close()
            End If
            ' The exit action is recorded whether or not the user confirmed.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuResetDisplay)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub hleSave_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleSave.OpenLink
        Dim lsMsgBox As String
        Dim lcLDfilename As String
        Dim lcLDCDSLfilename As String
        Dim lcLDNSDLfilename As String
        Dim lswriter, lswriter1, lswriter2 As StreamWriter
        Dim lsline, lsResult As String
        Dim ltfilename As ArrayList
        Dim liLocalCount As Integer
        Dim liCount As Long

        Try
            ' Save is refused only when all three grids are empty; one non-empty grid is enough to
            ' write all three files.
            If grVwLDBackOffice.RowCount = 0 And grVwLDCDSL.RowCount = 0 And grVwLDNSDL.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No Details Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Return
            Else
                ' The DialogResult is held as a string; VB converts the enum to its number, so "6"
                ' is Yes and "2" is Cancel, and a No answer does nothing but fall through to the
                ' audit entry.
                lsMsgBox = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Update", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
                If lsMsgBox = 6 Then
                    lcLDfilename = "ldresetuser.csv"
                    lcLDCDSLfilename = "lcdslresetuser.csv"
                    lcLDNSDLfilename = "lnsdlresetuser.csv"
                    ' Marks the procedure call as an update.
                    mCucat = "U"
                    Try
                        ' Each file is overwritten (append is False) in the local output folder
                        ' using the system's default code page.
                        lswriter = New StreamWriter(gcLocalOutPutFolder & "\" & lcLDfilename, False, System.Text.Encoding.Default)
                        lswriter1 = New StreamWriter(gcLocalOutPutFolder & "\" & lcLDCDSLfilename, False, System.Text.Encoding.Default)
                        lswriter2 = New StreamWriter(gcLocalOutPutFolder & "\" & lcLDNSDLfilename, False, System.Text.Encoding.Default)
                        ' Commits pending grid edits so the rows read below hold the user's latest
                        ' ticks.
                        moLDViewGrid.AcceptChanges()
                        moCDSLViewGrid.AcceptChanges()
                        moNSDLViewGrid.AcceptChanges()
                        lsline = ""
                        For liLocalCount = 0 To moLDViewGrid.Rows.Count - 1
                            ' Each row becomes six trimmed fields, each followed by a comma, so
                            ' the line ends in a comma; for example caption "PAN", flag "Y", type
                            ' "TXT", index 5, program "LD", control "txtPan" gives
                            ' "PAN,Y,TXT,5,LD,txtPan,".
                            lsline = lsline & moLDViewGrid.Rows(liLocalCount)("CCONTROLCAPTION").ToString.Trim & "," & moLDViewGrid.Rows(liLocalCount)("NMANDATORY").ToString.Trim & "," & moLDViewGrid.Rows(liLocalCount)("CCONTROLTYPE").ToString.Trim & "," & moLDViewGrid.Rows(liLocalCount)("NCOLUMNINDEX").ToString.Trim & "," & moLDViewGrid.Rows(liLocalCount)("CPROGRAMSELECTED").ToString.Trim & "," & moLDViewGrid.Rows(liLocalCount)("CCONTROLNAME").ToString.Trim & ","
                            lswriter.WriteLine(lsline)
                            lsline = ""
                        Next
                        ' A line of four commas follows the last row of each file as its closing
                        ' line.
                        lsline = ",,,,"
                        lswriter.WriteLine(lsline)
                        ' Closed here so the file is complete before it is transferred; the
                        ' Finally block closes it again only to cover a failure part way through.
                        lswriter.Close()
                        lsline = ""
                        For liLocalCount = 0 To moCDSLViewGrid.Rows.Count - 1
                            lsline = lsline & moCDSLViewGrid.Rows(liLocalCount)("CCONTROLCAPTION").ToString.Trim & "," & moCDSLViewGrid.Rows(liLocalCount)("NMANDATORY").ToString.Trim & "," & moCDSLViewGrid.Rows(liLocalCount)("CCONTROLTYPE").ToString.Trim & "," & moCDSLViewGrid.Rows(liLocalCount)("NCOLUMNINDEX").ToString.Trim & "," & moCDSLViewGrid.Rows(liLocalCount)("CPROGRAMSELECTED").ToString.Trim & "," & moCDSLViewGrid.Rows(liLocalCount)("CCONTROLNAME").ToString.Trim & ","
                            lswriter1.WriteLine(lsline)
                            lsline = ""
                        Next
                        lsline = ",,,,"
                        lswriter1.WriteLine(lsline)
                        lswriter1.Close()
                        lsline = ""
                        For liLocalCount = 0 To moNSDLViewGrid.Rows.Count - 1
                            lsline = lsline & moNSDLViewGrid.Rows(liLocalCount)("CCONTROLCAPTION").ToString.Trim & "," & moNSDLViewGrid.Rows(liLocalCount)("NMANDATORY").ToString.Trim & "," & moNSDLViewGrid.Rows(liLocalCount)("CCONTROLTYPE").ToString.Trim & "," & moNSDLViewGrid.Rows(liLocalCount)("NCOLUMNINDEX").ToString.Trim & "," & moNSDLViewGrid.Rows(liLocalCount)("CPROGRAMSELECTED").ToString.Trim & "," & moNSDLViewGrid.Rows(liLocalCount)("CCONTROLNAME").ToString.Trim & ","
                            lswriter2.WriteLine(lsline)
                            lsline = ""
                        Next
                        lsline = ",,,,"
                        lswriter2.WriteLine(lsline)
                        lswriter2.Close()
                        ' The three files are sent in order and the first failed transfer ends the
                        ' save, so the procedure is never called with a missing file.
                        If Not Ftptransfer(gcLocalOutPutFolder, lcLDfilename) Then
                            Exit Sub
                        End If
                        If Not Ftptransfer(gcLocalOutPutFolder, lcLDCDSLfilename) Then
                            Exit Sub
                        End If
                        If Not Ftptransfer(gcLocalOutPutFolder, lcLDNSDLfilename) Then
                            Exit Sub
                        End If
                        ' Each entry packs a parameter name, direction, type and value separated
                        ' by "¥"; oresult is the single output and carries the status message
                        ' back.
                        ltfilename = New ArrayList
                        ltfilename.Add("oresult¥O¥C¥")
                        ltfilename.Add("icuact¥I¥C¥" + mCucat)
                        ltfilename.Add("icfilename¥I¥C¥" + lcLDfilename)
                        ltfilename.Add("icfilename1¥I¥C¥" + lcLDCDSLfilename)
                        ltfilename.Add("icfilename2¥I¥C¥" + lcLDNSDLfilename)
                        ' The server-side folder is passed here, not the local folder the files
                        ' were written to.
                        ltfilename.Add("icfiledir¥I¥C¥" + gcOutputfolder)
                        ' The procedure receives the three file names and the "U" action, and its
                        ' result string is read below.
                        lsResult = LD_ExecProcedure("ZENSATRO.Sp_Resetuser", ltfilename, gcUserId, gcUserPass, gcDataString(0), 1)
                        ' The first two characters are a status code, with "99" meaning success,
                        ' and the rest is the message shown in both cases; a result shorter than
                        ' two characters throws and is handled by the inner Catch.
                        If lsResult.Substring(0, 2) <> "99" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(lsResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                            ' A failed update leaves before the Save audit entry is recorded.
                            Exit Sub
                        End If
                        DevExpress.XtraEditors.XtraMessageBox.Show(lsResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        ' Leaves the inner Try through the Finally block and goes on to record the
                        ' Save action.
                        Exit Try
                    Catch ex As Exception
                        CatchOperations(ex, Me)
                        ' After an error the audit entry is skipped.
                        Exit Sub
                    Finally
                        ' Guards each writer separately because an exception may occur before all
                        ' three are created.
                        If lswriter IsNot Nothing Then lswriter.Close()
                        If lswriter1 IsNot Nothing Then lswriter1.Close()
                        If lswriter2 IsNot Nothing Then lswriter2.Close()
                    End Try
                ElseIf lsMsgBox = 2 Then
                    ' Cancel re-enables the links, unticks all three select-all boxes and sets
                    ' every row in every table to "N", which leaves no row highlighted.
                    hleRefresh.Enabled = True
                    hleSave.Enabled = True
                    hleExcel.Enabled = True
                    hleExit.Enabled = True
                    nchkLDSelectAll.Checked = False
                    nchkCDSLSelectAll.Checked = False
                    nchkNSDLSelectAll.Checked = False
                    For liCount = 0 To moLDViewGrid.Rows.Count - 1
                        moLDViewGrid.Rows(liCount)("NMANDATORY") = "N"
                    Next
                    For liCount = 0 To moCDSLViewGrid.Rows.Count - 1
                        moCDSLViewGrid.Rows(liCount)("NMANDATORY") = "N"
                    Next
                    For liCount = 0 To moNSDLViewGrid.Rows.Count - 1
                        moNSDLViewGrid.Rows(liCount)("NMANDATORY") = "N"
                    Next
                End If
            End If
            ' Reached after a successful update, a No answer or a Cancel; the early exits above
            ' skip it.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, frmMenu.mnuResetDisplay)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub nchkLDSelectAll_Click(sender As Object, e As EventArgs) Handles nchkLDSelectAll.Click
        Dim liCount As Long
        Try
            If grVwLDBackOffice.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No Details Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                nchkLDSelectAll.Checked = False
                Return
            Else
                If nchkLDSelectAll.Checked = True Then
                    For liCount = 0 To moLDViewGrid.Rows.Count - 1
                        moLDViewGrid.Rows(liCount)("NMANDATORY") = "N"
                    Next
                Else
                    For liCount = 0 To moLDViewGrid.Rows.Count - 1
                        moLDViewGrid.Rows(liCount)("NMANDATORY") = "Y"
                    Next
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub hleRefresh_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleRefresh.OpenLink
        Dim lsTmpstock As String
        Dim lsSql As String
        Try
            lsSql = ""
            lsTmpstock = ""
            ' Only rows currently marked 'Y' for LD are fetched, so every row starts highlighted;
            ' the alias NMANDATORY is the column name the style, select-all and save code look up.
            lsSql = lsSql & " Select Distinct tblcolumns.cControlcaption as CCONTROLCAPTION,tblcolumns.cMandatory as NMANDATORY,tblcolumns.cControltype, "
            lsSql = lsSql & " tblcolumns.nColumnindex,tblcolumns.cProgramselected,tblcolumns.cControlname "
            lsSql = lsSql & " from tblColumns tblColumns where tblcolumns.cProgramselected = 'LD' and tblcolumns.cMandatory = 'Y' "
            lsSql = lsSql & " and ((tblcolumns.cControltype = 'TXT' and tblcolumns.nColumnindex Not in (0, 2, 22)) or "
            ' Excludes the listed column indexes per control type and keeps rows for the shared
            ' company code '0000' or the current company, whose code has single quotes doubled
            ' before it is put into the SQL text.
            lsSql = lsSql & " (tblcolumns.cControltype = 'COMBO' and tblcolumns.nColumnindex Not in (43))) and ccompcd in ('0000','" & Convert.ToString(gCompanyinfo(16)).Replace("'", "''") & "')"
            lsSql = lsSql & " Order by tblcolumns.cControlcaption "
            moLDViewGrid = LD_DataTable(lsSql, gcUserId, gcUserPass, gcDataString(0), lsTmpstock)
            ' The grid is always rebound; its columns are set up only when rows came back.
            grConLDBackOffice.DataSource = moLDViewGrid.DefaultView
            If moLDViewGrid.Rows.Count > 0 Then
                ' Column 0 (caption) is read-only and column 1 (mandatory flag) is the only
                ' editable one, shown as a Boolean; these settings rely on the SELECT order
                ' putting caption first and flag second.
                grVwLDBackOffice.Columns.Item(1).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                grVwLDBackOffice.Columns.Item(0).OptionsColumn.AllowEdit = False
                grVwLDBackOffice.Columns.Item(1).OptionsColumn.AllowEdit = True
                grVwLDBackOffice.Columns.Item(0).Width = 379
                grVwLDBackOffice.Columns.Item(1).Width = 95
            End If
            lsSql = ""
            lsSql = lsSql & " Select Distinct tblColumns.cControlcaption as CCONTROLCAPTION, tblColumns.CMANDATORY as NMANDATORY, "
            lsSql = lsSql & " tblColumns.cControltype as cControltype,tblColumns.nColumnindex as nColumnindex, "
            lsSql = lsSql & " tblColumns.cProgramselected as cProgramselected, tblColumns.cControlname as cControlname "
            ' CDSL query: same shape as the LD one, with its own excluded indexes for TXT and
            ' COMBO controls and a MED control type that excludes index 7.
            lsSql = lsSql & " from tblColumns tblColumns where tblColumns.cMandatory = 'Y' and tblColumns.cProgramselected = 'CDSL' "
            lsSql = lsSql & " and ((tblColumns.cControltype = 'TXT' and tblColumns.nColumnindex not In "
            lsSql = lsSql & " (87, 92, 93, 94, 95, 96, 97, 98, 99, 122, 123, 124, 125, 126, 127)) or "
            lsSql = lsSql & " (tblColumns.cControltype = 'COMBO' and tblColumns.nColumnindex not in "
            lsSql = lsSql & " (5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 17, 18, 19, 24)) or "
            lsSql = lsSql & " (tblColumns.cControltype = 'MED' and tblColumns.nColumnindex <> 7)) and ccompcd in ('0000','" & Convert.ToString(gCompanyinfo(16)).Replace("'", "''") & "')"
            lsSql = lsSql & " Order by tblColumns.cControlcaption "
            moCDSLViewGrid = LD_DataTable(lsSql, gcUserId, gcUserPass, gcDataString(0), lsTmpstock)
            ' Rebound even when empty, so a refresh that finds nothing clears the previous rows
            ' from the grid.
            grConLDCDSL.DataSource = moCDSLViewGrid.DefaultView
            If moCDSLViewGrid.Rows.Count > 0 Then
                grVwLDCDSL.Columns.Item(1).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                grVwLDCDSL.Columns.Item(0).OptionsColumn.AllowEdit = False
                grVwLDCDSL.Columns.Item(1).OptionsColumn.AllowEdit = True
                grVwLDCDSL.Columns.Item(0).Width = 379
                grVwLDCDSL.Columns.Item(1).Width = 95
            End If
            lsSql = ""
            lsSql = lsSql & " Select Distinct tblcolumns.cControlcaption as CCONTROLCAPTION,tblcolumns.CMANDATORY as NMANDATORY, "
            lsSql = lsSql & " tblcolumns.cControltype as cControltype,tblcolumns.nColumnindex as nColumnindex, "
            lsSql = lsSql & " tblcolumns.cProgramselected as cProgramselected,tblcolumns.cControlname as cControlname "
            ' NSDL query: same shape again, with its own TXT and COMBO exclusion lists and MED
            ' excluding index 11.
            lsSql = lsSql & " from tblcolumns tblcolumns where tblcolumns.cMandatory = 'Y' and tblcolumns.cProgramselected = 'NSDL' "
            lsSql = lsSql & " and ((tblcolumns.cControltype = 'TXT' and tblcolumns.nColumnindex not IN "
            lsSql = lsSql & " (40, 339, 340, 145, 146, 147, 149, 150, 151, 158, 159, 160)) or "
            lsSql = lsSql & " (tblcolumns.cControltype = 'COMBO' and "
            lsSql = lsSql & " tblcolumns.nColumnindex not in (27, 28, 29, 33, 34, 35)) or "
            lsSql = lsSql & " (tblcolumns.cControltype = 'MED' and tblcolumns.nColumnindex <> 11)) and ccompcd in ('0000','" & Convert.ToString(gCompanyinfo(16)).Replace("'", "''") & "')"
            lsSql = lsSql & " order by tblcolumns.cControlcaption "
            moNSDLViewGrid = LD_DataTable(lsSql, gcUserId, gcUserPass, gcDataString(0), lsTmpstock)
            grConLDNSDL.DataSource = moNSDLViewGrid.DefaultView
            ' Same column layout as the LD and CDSL grids.
            If moNSDLViewGrid.Rows.Count > 0 Then
                grVwLDNSDL.Columns.Item(1).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                grVwLDNSDL.Columns.Item(0).OptionsColumn.AllowEdit = False
                grVwLDNSDL.Columns.Item(1).OptionsColumn.AllowEdit = True
                grVwLDNSDL.Columns.Item(0).Width = 379
                grVwLDNSDL.Columns.Item(1).Width = 95
            End If
            ' Recorded only when all three loads succeed; an error in any query jumps to the
            ' handler and skips it.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnuResetDisplay)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmReset_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Ctrl+S, Ctrl+R, Ctrl+C and Ctrl+X raise the matching link's OpenLink handler through
            ' ShowBrowser, so the shortcuts run exactly the same code as clicking the links.
            If e.Control = True And e.KeyCode = Keys.S Then
                Me.hleSave.ShowBrowser()
            ElseIf e.Control = True And e.KeyCode = Keys.R Then
                Me.hleRefresh.ShowBrowser()
            ElseIf e.Control = True And e.KeyCode = Keys.C Then
                Me.hleExcel.ShowBrowser()
            ElseIf e.Control = True And e.KeyCode = Keys.X Then
                Me.hleExit.ShowBrowser()
            ElseIf e.KeyCode = Keys.F1 Then
                ' F1 opens the application help file at a fixed topic id.
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", System.Windows.Forms.HelpNavigator.TopicId, "2889")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmReset_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Only when maximized are the menu form's logo and motto controls pushed behind other
        ' controls.
        If Me.WindowState = FormWindowState.Maximized Then
            frmMenu.PicApexLogo.SendToBack()
            frmMenu.PnlCntrApexlogo.SendToBack()
            frmMenu.lblapexMoto.SendToBack()
            frmMenu.PnlApexMoto.SendToBack()
        End If
    End Sub

    Private Sub hleExcel_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleExcel.OpenLink
        Dim lViews() As DevExpress.XtraGrid.Views.Grid.GridView
        Dim lbIsProceedWorkBook As Boolean = True
        Dim lsSheetNames() As String
        Dim lditmp As DevExpress.XtraGrid.Views.Grid.GridView()
        ' The views and the sheet names are matched by position, so the LD grid goes to "LD
        ' Reset", CDSL to "CDSL Reset" and NSDL to "NSDL Reset".
        lViews = {grVwLDBackOffice, grVwLDCDSL, grVwLDNSDL}
        lsSheetNames = {"LD Reset", "CDSL Reset", "NSDL Reset"}
        lditmp = lViews
        ' All three grids are exported together as one workbook through the shared spreadsheet
        ' form, and the Excel action is recorded afterwards.
        FrmSpreadSheet.ShowDocument(lditmp, Me, lbIsProceedWorkBook, Nothing, lsSheetNames, False, True)
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, frmMenu.mnuResetDisplay)
    End Sub
#End Region
End Class

' Lets users view and change which input fields are mandatory for three field sets (LD, CDSL and
' NSDL), each loaded from tblColumns into its own grid. Refresh fills three DataTables that back
' the grids, and a row whose NMANDATORY is "Y" is painted yellow. The select-all boxes and Cancel
' rewrite NMANDATORY in the tables directly. Save writes each table to a timestamped CSV, sends
' the three files with Ftptransfer, and passes their names to a stored procedure. The form can
' close only through the Exit link, which sets the flag that FormClosing checks; Save, Cancel and
' the select-all boxes expect Refresh to have loaded the tables first.
Option Compare Text

Imports DevExpress.XtraEditors

Public Class FrmSetMandatory
    ''' <summary>
    ''' Helper object whose only use here is the close-button call in Load.
    ''' </summary>
    Private moLdcommFunc As LDcommonFunctions = New LDcommonFunctions

    ''' <summary>
    ''' Backing table for the LD grid. It stays Nothing until the first Refresh, which is why the
    ''' RowCellStyle handlers test it before reading rows.
    ''' </summary>
    Private moLDViewGrid As DataTable
    Private moCDSLViewGrid As DataTable
    Private moNSDLViewGrid As DataTable
    ''' <summary>
    ''' Holds the action code for the stored procedure. Save sets it to "U" just before building the
    ''' parameters.
    ''' </summary>
    Dim mCucat As String

    Sub New()
        ' The wait form is raised before the controls are built and is lowered at the end of Load,
        ' so it covers the whole startup.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Set only by the Exit link after the user confirms; while it is False the FormClosing handler
    ''' cancels every close request.
    ''' </summary>
    Private IsExiting As Boolean
    Private Sub FrmSetMandatory_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Title-bar closes, Alt+F4 and Close calls made elsewhere are all refused here, so the
        ' Exit link's menu re-enabling step cannot be bypassed.
        If Not IsExiting Then
            e.Cancel = True
        End If
    End Sub

    Private Sub FrmSetMandatory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call moLdcommFunc.LD_DisableCloseButton(Me.Handle)

        Me.Top = 0
        Me.Left = 0

        ' Lets the form's KeyDown handler see Ctrl shortcuts and F1 before the focused grid or
        ' link control gets them.
        Me.KeyPreview = True
        WaitForm.Instance("Loading...", Nothing) = False
    End Sub

    Private Sub grVwLDBackOffice_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwLDBackOffice.RowCellStyle
        Try
            If moLDViewGrid IsNot Nothing Then

                ' DevExpress gives negative handles to rows that are not data rows, such as group
                ' rows, so only real data rows are tested.
                If e.RowHandle >= 0 Then
                    ' Option Compare Text makes this test case-insensitive, so a stored "y" is
                    ' highlighted the same as "Y". Rows with any other value keep the default
                    ' appearance.
                    If grVwLDBackOffice.GetDataRow(e.RowHandle)("NMANDATORY") = "Y" Then
                        e.Appearance.ForeColor = Color.Black
                        e.Appearance.BackColor = Color.Yellow
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same highlighting rule as the LD grid, but driven by the CDSL table.
    ''' </summary>
    Private Sub grVwLDCDSL_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwLDCDSL.RowCellStyle
        Try
            If moCDSLViewGrid IsNot Nothing Then

                If e.RowHandle >= 0 Then
                    If grVwLDCDSL.GetDataRow(e.RowHandle)("NMANDATORY") = "Y" Then
                        e.Appearance.ForeColor = Color.Black
                        e.Appearance.BackColor = Color.Yellow
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub nchkCDSLSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles nchkCDSLSelectAll.Click
        Try
            ' RowCount is checked on the view, but the loops below walk every row of the
            ' DataTable, so rows the view hides are changed as well.
            Dim lnLoop As Long
            If grVwLDCDSL.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No Details Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                nchkCDSLSelectAll.Checked = False
            Else
                ' Ticking the box sets every row to "N" and clearing it sets every row to "Y". The
                ' yellow highlight follows on the next repaint.
                If nchkCDSLSelectAll.Checked Then
                    For lnLoop = 0 To moCDSLViewGrid.Rows.Count - 1
                        moCDSLViewGrid.Rows(lnLoop)("NMANDATORY") = "N"
                    Next
                Else
                    For lnLoop = 0 To moCDSLViewGrid.Rows.Count - 1
                        moCDSLViewGrid.Rows(lnLoop)("NMANDATORY") = "Y"
                    Next
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same logic as the CDSL select-all, applied to the NSDL view and table.
    ''' </summary>
    Private Sub nchkNSDLSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles nchkNSDLSelectAll.Click
        Try
            Dim lnLoop As Long
            If grVwLDNSDL.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No Details Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                nchkNSDLSelectAll.Checked = False
            Else
                If nchkNSDLSelectAll.Checked Then
                    For lnLoop = 0 To moNSDLViewGrid.Rows.Count - 1
                        moNSDLViewGrid.Rows(lnLoop)("NMANDATORY") = "N"
                    Next
                Else
                    For lnLoop = 0 To moNSDLViewGrid.Rows.Count - 1
                        moNSDLViewGrid.Rows(lnLoop)("NMANDATORY") = "Y"
                    Next
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same highlighting rule as the LD grid, but driven by the NSDL table.
    ''' </summary>
    Private Sub grVwLDNSDL_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwLDNSDL.RowCellStyle
        Try
            If moNSDLViewGrid IsNot Nothing Then

                If e.RowHandle >= 0 Then
                    If grVwLDNSDL.GetDataRow(e.RowHandle)("NMANDATORY") = "Y" Then
                        e.Appearance.ForeColor = Color.Black
                        e.Appearance.BackColor = Color.Yellow
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same logic as the other select-all boxes, applied to the LD view and table. With an empty
    ''' grid it shows a message and unticks the box instead of changing rows.
    ''' </summary>
    Private Sub nchkLDSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles nchkLDSelectAll.Click
        Try
            Dim lnLoop As Long
            If grVwLDBackOffice.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No Details Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                nchkLDSelectAll.Checked = False
            Else
                If nchkLDSelectAll.Checked Then
                    For lnLoop = 0 To moLDViewGrid.Rows.Count - 1
                        moLDViewGrid.Rows(lnLoop)("NMANDATORY") = "N"
                    Next
                Else
                    For lnLoop = 0 To moLDViewGrid.Rows.Count - 1
                        moLDViewGrid.Rows(lnLoop)("NMANDATORY") = "Y"
                    Next
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub hleExit_OpenLink(sender As System.Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleExit.OpenLink

        Try

            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' The flag has to be set before Close, or FormClosing would cancel the close.
                IsExiting = True
                ' Turns the parent menu's items back on before the form goes away.
                frmMenu.mnucompparameter.Enabled = True
                frmMenu.mnCompany.Enabled = True
                frmMenu.mnumandatory.Enabled = True
                frmMenu.mnuResetDisplay.Enabled = True
                Me.Close()
            End If
            ' The Exit action is recorded whether the user answered Yes or No.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnumandatory)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub hleExcel_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleExcel.OpenLink
        ' The view array and the sheet-name array are matched by position, so their order must
        ' stay the same: LD, CDSL, NSDL.
        Dim lViewGrid As DevExpress.XtraGrid.Views.Grid.GridView() = {grVwLDBackOffice, grVwLDCDSL, grVwLDNSDL}

        FrmSpreadSheet.ShowDocument(lViewGrid, Me, True, Nothing, New String() {"LD Mandatory", "CDSL Mandatory", "NSDL Mandatory"}, False, True)
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, frmMenu.mnumandatory)
    End Sub

    Private Sub hleSave_OpenLink(sender As System.Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleSave.OpenLink
        Try
            ' Or evaluates all three counts, and saving is refused if any one grid is empty. This
            ' path returns before the Save audit call.
            If grVwLDBackOffice.RowCount = 0 Or grVwLDCDSL.RowCount = 0 Or grVwLDNSDL.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No Details Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The DialogResult is kept as text holding its numeric value. It is compared with
            ' MsgBoxResult members, which use the same numbers for Yes and Cancel, so answering No
            ' skips both branches and goes straight to the audit call.
            Dim lcresponse As String = XtraMessageBox.Show("Do You Want To Update", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)

            If lcresponse = MsgBoxResult.Yes Then

                WaitForm.Instance("Saving...", Me) = True

                ' All three file names carry the same timestamp pattern,
                ' day-month-year-hour-minute-second, each with its own prefix, so every save makes
                ' new files.
                Dim lcLdresetuser As String = "ldresetuser" + Now.ToString("ddMMyyHHmmss") + ".csv"
                Dim lcCdslresetuser As String = "lcdslresetuser" + Now.ToString("ddMMyyHHmmss") + ".csv"
                Dim lcNsdlresetuser As String = "lnsdlresetuser" + Now.ToString("ddMMyyHHmmss") + ".csv"

                mCucat = "U"

                ' The writers overwrite, not append, and use the system default code page, each in
                ' the local output folder.
                Dim Sr1 As New System.IO.StreamWriter(gcLocalOutPutFolder & "\" & lcLdresetuser, False, System.Text.Encoding.Default)
                Dim Sr As New System.IO.StreamWriter(gcLocalOutPutFolder & "\" & lcCdslresetuser, False, System.Text.Encoding.Default)
                Dim Sr2 As New System.IO.StreamWriter(gcLocalOutPutFolder & "\" & lcNsdlresetuser, False, System.Text.Encoding.Default)

                Dim lcStr As String
                Dim lnLoop As Integer

                ' Commits pending grid edits in all three tables, so the loops read current values
                ' and the rows lose their modified state.
                moLDViewGrid.AcceptChanges()
                moCDSLViewGrid.AcceptChanges()
                moNSDLViewGrid.AcceptChanges()
                '--------Ld-------------
                lcStr = ""
                ' Each row becomes one line of six trimmed, comma-separated fields in a fixed
                ' order: caption, mandatory flag, control type, column index, program, control
                ' name. A caption that contains a comma would add an extra field.
                For lnLoop = 0 To moLDViewGrid.Rows.Count - 1
                    lcStr = lcStr & moLDViewGrid.Rows(lnLoop).Item("CCONTROLCAPTION").ToString.Trim & "," & _
                    moLDViewGrid.Rows(lnLoop).Item("NMANDATORY").ToString.Trim & "," & _
                    moLDViewGrid.Rows(lnLoop).Item("CCONTROLTYPE").ToString.Trim & "," & _
                    moLDViewGrid.Rows(lnLoop).Item("NCOLUMNINDEX").ToString.Trim & "," & _
                    moLDViewGrid.Rows(lnLoop).Item("CPROGRAMSELECTED").ToString.Trim & "," & _
                    moLDViewGrid.Rows(lnLoop).Item("CCONTROLNAME").ToString.Trim
                    Sr1.WriteLine(lcStr)
                    lcStr = ""
                Next
                ' Each file ends with this line of commas after the data rows.
                lcStr = ",,,,"
                Sr1.WriteLine(lcStr)
                ' Each writer is closed before the FTP step, so the file content is flushed to
                ' disk before it is sent.
                Sr1.Close()

                '---------Cdsl----------------
                lcStr = ""
                For lnLoop = 0 To moCDSLViewGrid.Rows.Count - 1
                    lcStr = lcStr & moCDSLViewGrid.Rows(lnLoop).Item("CCONTROLCAPTION").ToString.Trim & "," & _
                    moCDSLViewGrid.Rows(lnLoop).Item("NMANDATORY").ToString.Trim & "," & _
                    moCDSLViewGrid.Rows(lnLoop).Item("CCONTROLTYPE").ToString.Trim & "," & _
                    moCDSLViewGrid.Rows(lnLoop).Item("NCOLUMNINDEX").ToString.Trim & "," & _
                    moCDSLViewGrid.Rows(lnLoop).Item("CPROGRAMSELECTED").ToString.Trim & "," & _
                    moCDSLViewGrid.Rows(lnLoop).Item("CCONTROLNAME").ToString.Trim
                    Sr.WriteLine(lcStr)
                    lcStr = ""
                Next
                lcStr = ",,,,"
                Sr.WriteLine(lcStr)
                Sr.Close()

                '--------NSDL-------------
                lcStr = ""
                For lnLoop = 0 To moNSDLViewGrid.Rows.Count - 1
                    lcStr = lcStr & moNSDLViewGrid.Rows(lnLoop).Item("CCONTROLCAPTION").ToString.Trim & "," & _
                    moNSDLViewGrid.Rows(lnLoop).Item("NMANDATORY").ToString.Trim & "," & _
                    moNSDLViewGrid.Rows(lnLoop).Item("CCONTROLTYPE").ToString.Trim & "," & _
                    moNSDLViewGrid.Rows(lnLoop).Item("NCOLUMNINDEX").ToString.Trim & "," & _
                    moNSDLViewGrid.Rows(lnLoop).Item("CPROGRAMSELECTED").ToString.Trim & "," & _
                    moNSDLViewGrid.Rows(lnLoop).Item("CCONTROLNAME").ToString.Trim
                    Sr2.WriteLine(lcStr)
                    lcStr = ""
                Next
                lcStr = ",,,,"
                Sr2.WriteLine(lcStr)
                Sr2.Close()

                ' The files go out one at a time, and the first failure stops the save with the
                ' wait form hidden. The stored procedure does not run, and no Save audit is
                ' recorded.
                If Ftptransfer(gcLocalOutPutFolder, lcLdresetuser) = False Then
                    WaitForm.Instance("Loading...", Nothing) = False
                    Exit Sub
                End If

                If Ftptransfer(gcLocalOutPutFolder, lcCdslresetuser) = False Then
                    WaitForm.Instance("Loading...", Nothing) = False
                    Exit Sub
                End If


                If Ftptransfer(gcLocalOutPutFolder, lcNsdlresetuser) = False Then
                    WaitForm.Instance("Loading...", Nothing) = False
                    Exit Sub
                End If

                Dim lcStoredProcedureParams As ArrayList
                Dim lcstr1 As String

                ' Each entry is a name followed by delimiter-separated parts; "oresult" has no
                ' value after its last delimiter, and each input entry ends with its value. The
                ' procedure receives the three file names and the output folder.
                lcStoredProcedureParams = New ArrayList
                lcStoredProcedureParams.Add("oresult¥O¥C¥")
                lcStoredProcedureParams.Add("icuact¥I¥C¥" & mCucat)
                lcStoredProcedureParams.Add("icfilename¥I¥C¥" & lcLdresetuser)
                lcStoredProcedureParams.Add("icfilename1¥I¥C¥" & lcCdslresetuser)
                lcStoredProcedureParams.Add("icfilename2¥I¥C¥" & lcNsdlresetuser)
                lcStoredProcedureParams.Add("icfiledir¥I¥C¥" & gcOutputfolder)

                ' The result string is read below as a two-character status followed by the
                ' message text.
                lcstr1 = LD_ExecProcedure("ZENSATRO.Sp_Resetuser", _
                                        lcStoredProcedureParams, _
                                        gcUserId, gcUserPass, gcDataString(0), 1)
                WaitForm.Instance("Loading...", Nothing) = False

                ' In both branches the user sees the text after the first two characters. When the
                ' status is not "99", the method returns early and skips the Save audit.
                If lcstr1.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcstr1.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(lcstr1.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            ElseIf lcresponse = MsgBoxResult.Cancel Then
                hleRefresh.Enabled = True
                hleSave.Enabled = True
                hleExcel.Enabled = True
                hleExit.Enabled = True
                nchkLDSelectAll.Checked = False
                nchkCDSLSelectAll.Checked = False
                nchkNSDLSelectAll.Checked = False

                Dim lnLoop As Long

                ' Walks the tables, not the views, so every loaded row is reset whatever the grid
                ' is showing.
                For lnLoop = 0 To moLDViewGrid.Rows.Count - 1
                    moLDViewGrid.Rows(lnLoop)("NMANDATORY") = "N"

                Next
                For lnLoop = 0 To moCDSLViewGrid.Rows.Count - 1
                    moCDSLViewGrid.Rows(lnLoop)("NMANDATORY") = "N"

                Next
                For lnLoop = 0 To moNSDLViewGrid.Rows.Count - 1
                    moNSDLViewGrid.Rows(lnLoop)("NMANDATORY") = "N"

                Next

            End If
            ' Reached after a successful save, after Cancel, or after a No answer.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, frmMenu.mnumandatory)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub hleRefresh_OpenLink(sender As System.Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hleRefresh.OpenLink
        Try
            Dim lcQuery As String
            Dim lcErrorMsg As String

            lcQuery = ""
            ' Distinct over all six columns returns each field once per unique combination. The
            ' aliases give the column names that the Save and select-all code look up.
            lcQuery = lcQuery & " Select Distinct tblcolumns.cControlcaption as CCONTROLCAPTION,tblcolumns.cMandatory as NMANDATORY,tblcolumns.cControltype, "
            lcQuery = lcQuery & " tblcolumns.nColumnindex,tblcolumns.cProgramselected,tblcolumns.cControlname "
            lcQuery = lcQuery & " from tblColumns tblColumns where tblcolumns.cProgramselected = 'LD'  "
            lcQuery = lcQuery & " and ((tblcolumns.cControltype = 'TXT' and tblcolumns.nColumnindex Not in (0, 2, 22)) or "
            ' Rows for company '0000' and for the current company are included. Single quotes in
            ' the company code are doubled, so the value stays inside the SQL string literal.
            lcQuery = lcQuery & " (tblcolumns.cControltype = 'COMBO' and tblcolumns.nColumnindex Not in (43))) and ccompcd in ('0000','" & Replace(gCompanyinfo(16) & "", "'", "''") & "')"
            lcQuery = lcQuery & " Order by tblcolumns.cControlcaption "

            lcErrorMsg = ""
            ' lcErrorMsg is passed in, but its value is not checked afterwards in this method.
            moLDViewGrid = LD_DataTable(lcQuery,
                                     gcUserId, gcUserPass, gcDataString(0), lcErrorMsg)

            ' Each grid is rebound on every refresh; its columns are set up only when its query
            ' returns rows.
            grConLDBackOffice.DataSource = moLDViewGrid.DefaultView
            If moLDViewGrid.Rows.Count > 0 Then
                ' Gives the flag column a Boolean type on the view.
                grVwLDBackOffice.Columns(1).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                grVwLDBackOffice.Columns(0).OptionsColumn.AllowEdit = False
                grVwLDBackOffice.Columns(1).OptionsColumn.AllowEdit = True
                grVwLDBackOffice.Columns(0).Width = 379
                grVwLDBackOffice.Columns(1).Width = 95
            End If

            lcQuery = ""
            ' The CDSL set uses the same columns and company filter as the LD query. Its
            ' control-type rules also cover 'MED' and leave out a different list of column indexes
            ' per type.
            lcQuery = lcQuery & " Select Distinct tblColumns.cControlcaption as CCONTROLCAPTION, tblcolumns.cMandatory as NMANDATORY, "
            lcQuery = lcQuery & " tblColumns.cControltype as cControltype,tblColumns.nColumnindex as nColumnindex, "
            lcQuery = lcQuery & " tblColumns.cProgramselected as cProgramselected, tblColumns.cControlname as cControlname "
            lcQuery = lcQuery & " from tblColumns tblColumns where tblColumns.cProgramselected = 'CDSL' "
            lcQuery = lcQuery & " and ((tblColumns.cControltype = 'TXT' and tblColumns.nColumnindex not In "
            lcQuery = lcQuery & " (87, 92, 93, 94, 95, 96, 97, 98, 99, 122, 123, 124, 125, 126, 127)) or "
            lcQuery = lcQuery & " (tblColumns.cControltype = 'COMBO' and tblColumns.nColumnindex not in "
            lcQuery = lcQuery & " (5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 17, 18, 19, 24)) or "
            lcQuery = lcQuery & " (tblColumns.cControltype = 'MED' and tblColumns.nColumnindex <> 7)) and ccompcd in ('0000','" & Replace(gCompanyinfo(16) & "", "'", "''") & "')"
            lcQuery = lcQuery & " Order by tblColumns.cControlcaption "

            moCDSLViewGrid = LD_DataTable(lcQuery,
                           gcUserId, gcUserPass, gcDataString(0), lcErrorMsg)

            grConLDCDSL.DataSource = moCDSLViewGrid.DefaultView
            If moCDSLViewGrid.Rows.Count > 0 Then
                grVwLDCDSL.Columns(1).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                grVwLDCDSL.Columns(0).OptionsColumn.AllowEdit = False
                grVwLDCDSL.Columns(1).OptionsColumn.AllowEdit = True
                grVwLDCDSL.Columns(0).Width = 379
                grVwLDCDSL.Columns(1).Width = 95
            End If

            lcQuery = ""
            ' The NSDL query follows the CDSL pattern, with its own lists of excluded column
            ' indexes for each control type.
            lcQuery = lcQuery & " Select Distinct tblcolumns.cControlcaption as CCONTROLCAPTION,tblcolumns.cMandatory as NMANDATORY, "
            lcQuery = lcQuery & " tblcolumns.cControltype as cControltype,tblcolumns.nColumnindex as nColumnindex, "
            lcQuery = lcQuery & " tblcolumns.cProgramselected as cProgramselected,tblcolumns.cControlname as cControlname "
            lcQuery = lcQuery & " from tblcolumns tblcolumns where  tblcolumns.cProgramselected = 'NSDL' "
            lcQuery = lcQuery & " and ((tblcolumns.cControltype = 'TXT' and tblcolumns.nColumnindex not IN "
            lcQuery = lcQuery & " (40, 339, 340, 145, 146, 147, 149, 150, 151, 158, 159, 160, 161)) or "
            lcQuery = lcQuery & " (tblcolumns.cControltype = 'COMBO' and "
            lcQuery = lcQuery & " tblcolumns.nColumnindex not in (27, 28, 29, 33, 34, 35)) or "
            lcQuery = lcQuery & " (tblcolumns.cControltype = 'MED' and tblcolumns.nColumnindex <> 11)) and ccompcd in ('0000','" & Replace(gCompanyinfo(16) & "", "'", "''") & "')"
            lcQuery = lcQuery & " order by tblcolumns.cControlcaption "

            lcErrorMsg = String.Empty
            moNSDLViewGrid = LD_DataTable(lcQuery,
                           gcUserId, gcUserPass, gcDataString(0), lcErrorMsg)
            ' Rebinding replaces the previous table, so unsaved ticks in this grid are lost on
            ' every refresh.
            grConLDNSDL.DataSource = moNSDLViewGrid.DefaultView
            If moNSDLViewGrid.Rows.Count > 0 Then
                grVwLDNSDL.Columns(1).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                grVwLDNSDL.Columns(0).OptionsColumn.AllowEdit = False
                grVwLDNSDL.Columns(1).OptionsColumn.AllowEdit = True
                grVwLDNSDL.Columns(0).Width = 379
                grVwLDNSDL.Columns(1).Width = 95
            End If

            ' Recorded only when all three loads and bindings finish without an exception.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnumandatory)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmSetMandatory_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            '------------------------keysheortcuts----------------
            If e.Control And e.KeyCode = Keys.S Then
                hleSave.ShowBrowser()
            ElseIf e.Control And e.KeyCode = Keys.R Then
                hleRefresh.ShowBrowser()
            ElseIf e.Control And e.KeyCode = Keys.E Then
                hleExcel.ShowBrowser()
            ElseIf e.Control And e.KeyCode = Keys.X Then
                hleExit.ShowBrowser()
            ElseIf e.KeyCode = Keys.F1 Then
                ' F1 opens the application's help file at a fixed topic in the startup folder.
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2888")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmSetMandatory_SizeChanged(sender As Object, e As System.EventArgs) Handles MyBase.SizeChanged
        Try
            ' When the form is maximized, the parent menu's logo and motto controls are sent
            ' behind it. The normal and minimized states change nothing.
            If Me.WindowState = FormWindowState.Maximized Then
                frmMenu.PicApexLogo.SendToBack()
                frmMenu.PnlCntrApexlogo.SendToBack()
                frmMenu.lblapexMoto.SendToBack()
                frmMenu.PnlApexMoto.SendToBack()

            ElseIf Me.WindowState = FormWindowState.Minimized Or _
                    Me.WindowState = FormWindowState.Normal Then

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class

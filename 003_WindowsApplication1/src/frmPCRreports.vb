' Option Compare Text makes every string comparison here case-insensitive, including the
' tab-caption checks and the empty-text tests. The form has two tabs: an audit trail for one PCR
' number and a filtered PCR report. Each tab runs SQL against accessDB and binds the DataTable to
' a DevExpress grid. Load builds the toolbar, ticks chkDate and fills the lookup filters.
' BarManager_ItemClick then routes toolbar clicks by image index and by the selected tab's caption
' to refresh, export, exit, expression and grid-option actions. F2 in either PCR box opens a
' search dialog that fills the box, and closing the form re-enables its main-menu entry.
Option Compare Text

Imports DevExpress.XtraEditors
Imports LDcommonFunctions
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress
Imports CCMService.Common
Imports DevExpress.XtraBars
Imports CCMService.Entity
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR

Imports System.Drawing.Printing

Public Class frmPCRReports
    Dim obj As New LDcommonFunctions
    Dim LDToolBar As LDToolBar
    ''' <summary>
    ''' Written by grvwMIS_CustomFilterDisplayText: the trimmed text of the last non-null filter
    ''' value.
    ''' </summary>
    Dim sFilterText As String
    ''' <summary>
    ''' Holds the DataTable from the latest cmdRefreshMIS run, the same object bound to grConMIS.
    ''' </summary>
    Dim dtCurDtl As New DataTable
    ''' <summary>
    ''' Set to True by grvwMIS_CustomFilterDisplayText whenever a non-null filter value is
    ''' displayed.
    ''' </summary>
    Dim bcolseperate As Boolean = False
    ''' <summary>
    ''' Supplies the SQL text for the audit-trail refresh and the PCR report refresh.
    ''' </summary>
    Dim clsClientRpt As New clsClientReports()
    ''' <summary>
    ''' Supplies the SQL text for the three lookup lists filled in LoadComboValues.
    ''' </summary>
    Dim ObjPCR As New clsClientPCR

    Private Sub frmPCRReports_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Turns the main menu's PCR Reports item back on as the form closes.
        frmMain.mnuPCRReports.Enabled = True
    End Sub

    Private Sub frmPCRReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim arlToolBarVisibility As New ArrayList
            Dim arlMISVisibility As New ArrayList
            ApplyLanguage()
            LDToolBar = New LDToolBar()
            arlToolBarVisibility = New ArrayList()
            ' The list names the toolbar items LD_ToolBar shows; the export entry is passed as the
            ' literal "Export To" rather than a constant.
            arlToolBarVisibility.Add(ToolBarConstants.Refresh)
            arlToolBarVisibility.Add("Export To")
            arlToolBarVisibility.Add(ToolBarConstants.Save)
            arlToolBarVisibility.Add(ToolBarConstants.Expression)
            arlToolBarVisibility.Add(ToolBarConstants.GridOptions)
            LDToolBar = New LDToolBar()
            Call LDToolBar.LD_ToolBar(Me, BarManagerRptAll, Bar1, arlToolBarVisibility)
            Me.Top = 0
            Me.Left = 0
            Me.KeyPreview = True
            ' Setting this before LoadComboValues means that, if the box starts unchecked,
            ' CheckedChanged runs and disables both date pickers, so the report starts with no
            ' date range.
            chkDate.Checked = True
            LoadComboValues()
        Catch ex As Exception
            exceptionHandle(ex, Me)
        End Try
    End Sub
    Private Sub Expression()
        Dim frmExp As New FrmExpression
        ' Places the dialog 50 pixels right and 100 pixels below this form's top-left corner.
        frmExp.Location = New System.Drawing.Point(Me.Location.X + 50, Me.Location.Y + 100)
        ' Binds the expression dialog to the grid of the active tab; under any other caption
        ' ExpressionGridView is not assigned.
        If tabmain.SelectedTabPage.Text = "PCR Audit Trail" Then
            frmExp.ExpressionGridView = grvwAuditTrail
        ElseIf tabmain.SelectedTabPage.Text = "PCR Reports" Then
            frmExp.ExpressionGridView = grvwMIS
        End If
        Dim dlgRes As DialogResult = frmExp.ShowDialog(Me)
    End Sub
    Private Sub GridOptions()
        Dim frmGridOpt As New FrmGridOptions
        frmGridOpt.Location = New System.Drawing.Point(Me.Location.X + 50, Me.Location.Y + 100)
        ' Same tab-to-grid choice as Expression, applied to the grid options dialog.
        If tabmain.SelectedTabPage.Text = "PCR Audit Trail" Then
            frmGridOpt.grvOption = grvwAuditTrail
        ElseIf tabmain.SelectedTabPage.Text = "PCR Reports" Then
            frmGridOpt.grvOption = grvwMIS
        End If
        frmGridOpt.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' Toolbar refresh for the audit trail tab. It needs a PCR number; the SQL comes from
    ''' getfrmRefreshAudit with the trimmed number and LoginSession. Unlike the button handler, it
    ''' does not call DataGridDesigning or BestFitColumns.
    ''' </summary>
    Private Sub cmdRefresh()
        Dim strSql As String = ""
        Dim dt As New DataTable
        Try
            If ctxtPCRNo.Text.Trim = "" Then
                XtraMessageBox.Show(ResourcesManager.PCRReportscmdRefreshAuditTrailClickMsg1, Me.Text)
                ' Puts the caret back in the empty PCR box after the message; Focus's return value
                ' is not used.
                Dim retset As Boolean = ctxtPCRNo.Focus()
                Exit Sub
            End If
            strSql = clsClientRpt.getfrmRefreshAudit(ctxtPCRNo.Text.Trim.ToString, LoginSession)
            dt = accessDB.getDatatable(strSql, LoginSession)
            ''SCMN1015
            grconAuditTrail.DataSource = dt
            grvwAuditTrail.OptionsView.ShowIndicator = False

        Catch ex As Exception
            exceptionHandle(ex, Me)
        End Try
    End Sub
    ''CLIENT REPORTS REPLACEMENT PROC
    Private Sub cmdRefreshMIS()
        Dim strSql As String = ""
        Dim dt As New DataTable
        Try
            Dim typecode As String
            Dim status As String
            Dim notstatus As String
            Dim accounttype As String
            Dim RequestType As String
            If chkDate.Checked = False Then
                ' DateDiff counts whole days from the from-date to the to-date. The same day on
                ' both pickers gives 0 and is rejected, so when the range is used the to-date must
                ' be at least one day later.
                If DateDiff(DateInterval.Day, ddpFromDate.DateTime, ddpTodate.DateTime) < 1 Then
                    Dim DlgResult As DialogResult = XtraMessageBox.Show(ResourcesManager.validateTodateisgreatertoformdate, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            strSql = ""
            ' typecode is "1" when the date pickers apply and "0" when chkDate is ticked;
            ' getfrmRefreshMis receives it along with the picker texts in both cases.
            typecode = "1"
            status = ""
            notstatus = ""
            accounttype = ""
            RequestType = ""
            If chkDate.Checked = True Then
                typecode = "0"
            End If
            ' A lookup contributes its EditValue, the hidden code column set as ValueMember, only
            ' when its display text is non-blank; otherwise an empty string is passed.
            If lestatus.Text.Trim <> "" Then
                status = lestatus.EditValue.ToString
            Else
                status = ""
            End If

            If leNotStatus.Text.Trim <> "" Then
                notstatus = leNotStatus.EditValue.ToString
            Else
                notstatus = ""
            End If
            If leAccountType.Text.Trim <> "" Then
                accounttype = leAccountType.EditValue.ToString
            Else
                accounttype = ""
            End If
            If leRequestType.Text.Trim <> "" Then
                ' Request type passes the lookup's displayed text (the description column) rather
                ' than its EditValue code.
                RequestType = leRequestType.Text.ToString
            Else
                RequestType = ""
            End If
            ' Both dates go as the pickers' display text, and the MIS PCR box text goes untrimmed.
            strSql = clsClientRpt.getfrmRefreshMis(typecode, status, notstatus, ddpFromDate.Text.ToString.Trim, ddpTodate.Text.ToString.Trim, ctxtPCRNoMIS.Text.ToString, accounttype, RequestType, LoginSession)
            dt = accessDB.getDatatable(strSql, LoginSession)
            Me.dtCurDtl = dt
            grConMIS.DataSource = dt
            grvwMIS.OptionsView.ShowIndicator = False
            DataGridDesigning(grvwMIS)
            ' Cell selection lets users copy ranges of cells; frmPCRReports_Shown turns off column
            ' headers for such copies.
            grvwMIS.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect

            grvwMIS.BestFitColumns()

        Catch ex As Exception
            exceptionHandle(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Button refresh for the audit trail. It builds only a filter fragment on the PCR number. For
    ''' LoginSession 1 the fragment gets a random-number clause, is logged before and after, and is
    ''' passed through EncryptSql under the "AuditTrail" name. Otherwise the fragment goes to
    ''' getDatatable as it is.
    ''' </summary>
    Private Sub cmdRefreshAuditTrail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefreshAuditTrail.Click
        Dim strSql As String = ""
        Dim dt As New DataTable
        Try
            If ctxtPCRNo.Text.Trim = "" Then
                Dim DlgResult As DialogResult = XtraMessageBox.Show(ResourcesManager.PCRReportscmdRefreshAuditTrailClickMsg1, Me.Text)
                Dim retset As Boolean = ctxtPCRNo.Focus()
                Exit Sub
            End If

            ' Single quotes in the PCR number are doubled, so O'1 becomes O''1 inside the quoted
            ' literal.
            strSql += " AND trim(a.vapcrno)= '" + ctxtPCRNo.Text.Trim.Replace("'", "''") + "'"
            If LoginSession = 1 Then
                ' Rnd returns a Single in [0, 1); its text becomes the right-hand side of the
                ' extra AND.
                sConvertEd = Rnd()
                strSql += " AND " & sConvertEd
                Logger.WriteLog(LogCategory.Debug0, "Before Encryption PCR Report: " + strSql)
                strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "AuditTrail")
                Logger.WriteLog(LogCategory.Debug0, "Encrypted Sql PCR Report:" + strSql)
            End If
            dt = accessDB.getDatatable(strSql, LoginSession)
            grconAuditTrail.DataSource = dt
            grvwAuditTrail.OptionsView.ShowIndicator = False
            DataGridDesigning(grvwAuditTrail)
            grvwAuditTrail.BestFitColumns()
        Catch ex As Exception
            exceptionHandle(ex, Me)
        End Try
    End Sub

    Private Sub cmdExcelAuditTrail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcelAuditTrail.Click
        Try
            ' An empty grid is not exported and no message is shown.
            If grvwAuditTrail.RowCount > 0 Then
                Call mExportToExcel(grvwAuditTrail, Me, True, Nothing, Nothing, False, False, False)
            End If
        Catch ex As Exception
            exceptionHandle(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds its query text by concatenating each filter value with empty strings. Dates, when
    ''' used, are formatted as dd-MMM-yyyy. It then follows the same LoginSession 1 encryption path
    ''' as the audit trail button.
    ''' </summary>
    Private Sub cmdRefreshMIS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strSql As String = ""
        Dim dt As New DataTable
        Try
            If chkDate.Checked = False Then
                If DateDiff(DateInterval.Day, ddpFromDate.DateTime, ddpTodate.DateTime) < 1 Then
                    XtraMessageBox.Show(ResourcesManager.validateTodateisgreatertoformdate, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            strSql = ""
            strSql += ""
            If chkDate.Checked = False Then
                strSql = strSql & "" & ddpFromDate.DateTime.ToString("dd-MMM-yyyy") & ""
                strSql = strSql & "" & ddpTodate.DateTime.ToString("dd-MMM-yyyy") & ""
            End If
            If lestatus.Text.Trim <> "" Then
                strSql &= "" & lestatus.EditValue & ""
            End If
            If leNotStatus.Text.Trim <> "" Then
                strSql &= "" & leNotStatus.EditValue & ""
            End If
            If ctxtPCRNoMIS.Text.Trim <> "" Then
                strSql = strSql & "" & ctxtPCRNo.Text.Trim.Replace("'", "''") & ""
            End If
            If leAccountType.Text.Trim <> "" Then
                strSql &= "" & leAccountType.EditValue & ""
            End If
            If leRequestType.Text.Trim <> "" Then
                strSql &= "" & leRequestType.EditValue & ""
            End If
            strSql += ""
            If LoginSession = 1 Then
                sConvertEd = Rnd()
                strSql += " AND " & sConvertEd
                Logger.WriteLog(LogCategory.Debug0, "Before Encryption PCR Report: " + strSql)
                strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "AuditTrail")
                Logger.WriteLog(LogCategory.Debug0, "Encrypted Sql PCR Report:" + strSql)
            End If
            dt = accessDB.getDatatable(strSql, LoginSession)
            grConMIS.DataSource = dt
            grvwMIS.OptionsView.ShowIndicator = False
            DataGridDesigning(grvwAuditTrail)
            grvwMIS.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            grvwMIS.BestFitColumns()
        Catch ex As Exception
            exceptionHandle(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the three lookup filters from getloadpcrreportfields: 1 for account types, 2 for
    ''' statuses, 3 for request types. In each, column 0 (the code) is hidden, so the dropdown shows
    ''' only the description while EditValue returns the code. Each call adds columns, and Load is
    ''' its only caller here.
    ''' </summary>
    Private Sub LoadComboValues()
        Try
            Dim dtAll As New DataTable
            Dim strsql As String
            ''account type
            strsql = ObjPCR.getloadpcrreportfields(1, LoginSession)
            With leAccountType
                .Properties.DataSource = accessDB.getDatatable(strsql, LoginSession)
                .Properties.Columns.Add(New LookUpColumnInfo("vaAccountType", 10, "Account"))
                .Properties.Columns.Add(New LookUpColumnInfo("vaAccountDescription", 20, "Account Description"))
                .Properties.Columns.Item(0).Visible = False
                .Properties.ValueMember = "vaAccountType"
                .Properties.DisplayMember = "vaAccountDescription"
            End With

            ''status
            dtAll = Nothing
            ' The status query result is fetched twice below, so lestatus and leNotStatus each
            ' bind their own DataTable.
            strsql = ObjPCR.getloadpcrreportfields(2, LoginSession)
            With lestatus
                .Properties.DataSource = accessDB.getDatatable(strsql, LoginSession)
                .Properties.Columns.Add(New LookUpColumnInfo("vaStatusCode", 10, "Status Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("vaStatusDescription", 20, "Status Description"))
                .Properties.Columns.Item(0).Visible = False
                .Properties.ValueMember = "vaStatusCode"
                .Properties.DisplayMember = "vaStatusDescription"
            End With
            With leNotStatus
                .Properties.DataSource = accessDB.getDatatable(strsql, LoginSession)
                .Properties.Columns.Add(New LookUpColumnInfo("vaStatusCode", 20, "Status Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("vaStatusDescription", 10, "Status Description"))
                .Properties.Columns.Item(0).Visible = False
                .Properties.ValueMember = "vaStatusCode"
                .Properties.DisplayMember = "vaStatusDescription"
            End With


            ''RequestType--SCMG3053
            strsql = ""
            strsql = ObjPCR.getloadpcrreportfields(3, LoginSession)
            With leRequestType
                .Properties.DataSource = accessDB.getDatatable(strsql, LoginSession)
                .Properties.Columns.Add(New LookUpColumnInfo("vaRequestCode", 20, "Request Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("vaRequestDescription", 30, "Request Description"))
                .Properties.Columns.Item(0).Visible = False
                .Properties.ValueMember = "vaRequestCode"
                .Properties.DisplayMember = "vaRequestDescription"
            End With

        Catch ex As Exception
            exceptionHandle(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Shows a save dialog and returns the chosen path, or "" when the user cancels; the Name
    ''' argument does not affect the result.
    ''' </summary>
    Private Function cbSaveFile(Name As String) As String

        Dim save As New SaveFileDialog()
        ' Two filter entries: *.xls labelled Excel Documents and *.xlsx labelled XML Files.
        save.Filter = "Excel Documents|*.xls|XML Files|*.xlsx"
        save.FileName = "Saved_Documnet"
        If save.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Return save.FileName()

        End If
        Return ""
    End Function
    ''' <summary>
    ''' Chooses the export route by row count. With exactly 60000 rows the DataTable goes to
    ''' mExportToExcel; with 60001 the user picks a file and Export writes the grid.
    ''' </summary>
    Private Sub cmdExcelMISRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim dt As New DataTable
            dt = grConMIS.DataSource
            Dim fname As String = ""
            If grvwMIS.RowCount > 60000 Then
                fname = cbSaveFile("MIS")
                ' Unlike the toolbar path, an empty fname from a cancelled dialog still reaches
                ' Export here, and retVal is not checked.
                Dim retVal As Boolean = Export(grvwMIS, fname, "Excel")
            Else
                Call mExportToExcel(dt, Me, True, Nothing, Nothing, False, True, False)
            End If


        Catch ex As Exception
            exceptionHandle(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' F2 opens the shared PCR search dialog and writes the chosen PCR number into the audit trail
    ''' box. The Using block disposes the dialog on every path, including the early Exit Sub.
    ''' </summary>
    Private Sub ctxtPCRNo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtPCRNo.KeyDown
        If e.KeyCode = Keys.F2 Then
            Using frmCS As New frmCommonSearch
            Dim sValue As String
            Dim sResult() As String
            Dim sSearchSql As String = ""
            sSearchSql = sSearchSql & "SELECT trim(a.vaPcrNo) as PCR,"
            ' Client name parts are trimmed and joined with spaces; NVL turns a missing second or
            ' third part into an empty string.
            sSearchSql = sSearchSql & " trim(c.vaClientName1) || ' ' ||  NVL(trim(c.vaClientName2),'') || ' ' ||  NVL(trim(c.vaClientName3), '') AS CLNAME"
            sSearchSql = sSearchSql & " FROM tbClientPCRHdr a"
            With frmCS
                ' Cleared before the dialog opens, so a value left over from an earlier search is
                ' not read back.
                pcSearchRetString = ""
                .pcSearchFormCap = "PCR Search"
                .StartPosition = FormStartPosition.CenterParent
                .SearchFiledsList = "PCR,CLNAME"
                .SearchSQL = sSearchSql
                sValue = .ctxtSreachText.Text.ToUpper()
                .OrderBy = "ORDER by a.vaPcrNo desc"
                Dim dlgResult As DialogResult = .ShowDialog()
                ' An empty ResultList means nothing was picked, and the box keeps its text.
                If .ResultList.Trim = "" Then
                    Exit Sub
                End If
                ' The search result is ^-separated in SearchFiledsList order, so element 0 is the
                ' PCR column; for "P1^SMITH" the box gets "P1".
                sResult = Split(frmCS.pcSearchRetString, "^")
                ctxtPCRNo.Text = sResult(0).ToString.Trim


            End With
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Same F2 search as ctxtPCRNo_KeyDown, but the result fills the PCR Reports tab's PCR box.
    ''' </summary>
    Private Sub ctxtPCRNoMIS_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtPCRNoMIS.KeyDown
        If e.KeyCode = Keys.F2 Then
            Using frmCS As New frmCommonSearch
            Dim sValue As String
            Dim sResult() As String
            Dim sSearchSql As String = ""
            sSearchSql = sSearchSql & "SELECT trim(a.vaPcrNo) as PCR,"
            sSearchSql = sSearchSql & " trim(c.vaClientName1) || ' ' ||  NVL(trim(c.vaClientName2),'') || ' ' ||  NVL(trim(c.vaClientName3), '') AS CLNAME"
            sSearchSql = sSearchSql & " FROM tbClientPCRHdr a"
            With frmCS
                pcSearchRetString = ""
                .pcSearchFormCap = "PCR Search"
                .StartPosition = FormStartPosition.CenterParent
                .SearchFiledsList = "PCR,CLNAME"
                .SearchSQL = sSearchSql
                sValue = .ctxtSreachText.Text.ToUpper()
                .OrderBy = "ORDER by a.vaPcrNo desc"
                .ShowDialog()
                If .ResultList.Trim = "" Then
                    Exit Sub
                End If
                sResult = Split(frmCS.pcSearchRetString, "^")
                ctxtPCRNoMIS.Text = sResult(0).ToString.Trim


            End With
            End Using
        End If
    End Sub


    ''' <summary>
    ''' The date pickers are enabled only while chkDate is unticked, matching the "0"/"1" typecode
    ''' choice in cmdRefreshMIS.
    ''' </summary>
    Private Sub chkDate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDate.CheckedChanged
        If chkDate.Checked = True Then
            ddpFromDate.Enabled = False
            ddpTodate.Enabled = False
        Else
            ddpFromDate.Enabled = True
            ddpTodate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Dispatch by toolbar image index: 0 refresh, 2 export, 3 exit with confirmation, 4
    ''' expression, 5 grid options. Any other index does nothing, and captions other than the two
    ''' tab names fall through.
    ''' </summary>
    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerRptAll.ItemClick
        Select Case e.Item.ImageIndex
            Case 0
                If tabmain.SelectedTabPage.Text = "PCR Audit Trail" Then
                    Call cmdRefresh()
                ElseIf tabmain.SelectedTabPage.Text = "PCR Reports" Then
                    Call cmdRefreshMIS()
                End If
            Case 2
                If tabmain.SelectedTabPage.Text = "PCR Audit Trail" Then
                    If grvwAuditTrail.RowCount > 0 Then
                        Call mExportToExcel(grvwAuditTrail, Me, True, Nothing, Nothing, False, False, False)
                    End If
                ElseIf tabmain.SelectedTabPage.Text = "PCR Reports" Then
                    ' More than 60000 report rows go through a chosen file and Export, then a
                    ' confirmation message; smaller results use mExportToExcel on the grid view.
                    If grvwMIS.RowCount > 60000 Then
                        Dim fname As String = ""

                        fname = cbSaveFile("MIS")
                        ' Cancelling the save dialog ends the export before Export or the message
                        ' runs.
                        If fname = "" Then Exit Sub
                        Dim retVal As Boolean = Export(grvwMIS, fname, "Excel")
                        Dim DlgResult As DialogResult = XtraMessageBox.Show(Me, ResourcesManager.ExportToExcelMsg, ResourcesManager.ExportToExcelMsgCap + Me.Text, MessageBoxButtons.OK)
                    Else
                        Call mExportToExcel(grvwMIS, Me, True, Nothing, Nothing, False, False, False)
                    End If
                End If

            Case 3
                ' The form closes only on Yes; No leaves it open.
                Dim DlgResult As DialogResult = XtraMessageBox.Show(ResourcesManager.PCR_Reports_Exit, ResourcesManager.PCR_Reports_ExitCap + Me.Text, MessageBoxButtons.YesNo)
                If DlgResult = System.Windows.Forms.DialogResult.Yes Then
                    Me.Close()
                End If
            Case 4
                Call Expression()
            Case 5
                Call GridOptions()
        End Select
    End Sub
    Private Sub grvwMIS_CustomFilterDialog(sender As Object, e As CustomFilterDialogEventArgs) Handles grvwMIS.CustomFilterDialog


    End Sub

    ''' <summary>
    ''' Replaces the grid's filter display text: a null value shows String_BLK, and any other value
    ''' shows its string form. Setting Handled makes the grid use this text instead of its own.
    ''' </summary>
    Private Sub grvwMIS_CustomFilterDisplayText(sender As Object, e As ConvertEditValueEventArgs) Handles grvwMIS.CustomFilterDisplayText
        If e.Value Is Nothing Then
            e.Value = String_BLK
        Else
            e.Value = e.Value.ToString()
            sFilterText = e.Value.ToString().Trim()
            If sFilterText Is Nothing Then bcolseperate = False
            bcolseperate = True
        End If
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Reads e.Handled without changing it, so the grid's own row filtering decides each row.
    ''' </summary>
    Private Sub grvwMIS_CustomRowFilter(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowFilterEventArgs) Handles grvwMIS.CustomRowFilter
        Dim txtIsHnd As String = ""
        txtIsHnd = e.Handled.ToString
    End Sub

    Private Sub grconAuditTrail_Click(sender As Object, e As EventArgs) Handles grconAuditTrail.Click

    End Sub

    Private Sub frmPCRReports_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        ' Runs once the form is first shown; later copies from the report grid leave out the
        ' column header row.
        grvwMIS.OptionsBehavior.CopyToClipboardWithColumnHeaders = False
    End Sub
End Class

' Runs the SSL MIS report screen: the user picks a report option from a lookup and either ticks
' Entire Date or gives a From/To range, and the toolbar drives the rest. Toolbar clicks are turned
' into private events: Default checks the dates against the database and runs one of four
' clsMISquery reports into the grid. Refresh exports the grid to xlsx and optionally copies it
' elsewhere, and Exit closes the form. Toolbar items are switched on and off by caption so each
' step unlocks the next. Closing is refused unless DoExit has set mformclosing. Option Compare
' Text makes every string comparison in this class case-insensitive, including the caption checks
' and the report option Select Case.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports CCMService.Common

Public Class frmSSLMISReport

#Region "declaration"
    Private objToolbar As New LDToolBar
    Private mGcconn As New LDconnection
    ''' <summary>
    ''' Bound to the grid by PopulateGrid only when it already holds rows at load time.
    ''' </summary>
    Dim dtDispResult As System.Data.DataTable = New System.Data.DataTable
    Dim cf As New LDcommonFunctions
    Dim lNoticationNo As String

    ''' <summary>
    ''' Private events separate toolbar item names from their handlers; frmSSLMIS_itemclick raises
    ''' only DefaultClicked, ExitClicked and RefreshClicked.
    ''' </summary>
    Private Event NewClicked()
    Private Event EditClicked()
    Private Event DeleteClicked()
    Private Event DefaultClicked()
    Private Event SaveClicked()
    Private Event PrintClicked()
    Private Event ViewClicked()
    Private Event ExitClicked()
    Private Event RefreshClicked()

    ''' <summary>
    ''' Gate for FormClosing; only DoExit sets it, after the user confirms.
    ''' </summary>
    Private mformclosing As Boolean
    ''' <summary>
    ''' Holds the file name part of the path picked in the save dialog during export.
    ''' </summary>
    Dim UserFileName As String = ""
    ''' <summary>
    ''' Path of the xlsx written into LDcommon by DoSearch.
    ''' </summary>
    Private mUserFullFileName As String
    ''' <summary>
    ''' Full path picked in the save dialog; the export is copied there when it differs from
    ''' UserFullFileName.
    ''' </summary>
    Private mUsercompletefileName As String

    ''' <summary>
    ''' Declared without a type, so the property is Object and the assigned string is returned as
    ''' Object.
    ''' </summary>
    Private Property UserFullFileName
        Get
            Return mUserFullFileName
        End Get
        Set(value)
            mUserFullFileName = value
        End Set
    End Property

    Private Property UsercompletefileName
        Get
            Return mUsercompletefileName
        End Get
        Set(value)
            mUsercompletefileName = value
        End Set
    End Property

#End Region

    Public Sub New()
        ' Turned on before the controls are built; frmSSLMIS_Load turns it off again at the end of
        ' its Try block.
        WaitForm.Instance.Enable(Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmSSLMISReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close not started by DoExit is cancelled, which with the disabled close button
        ' leaves Exit or Escape as the ways out.
        If Not mformclosing Then e.Cancel = True
    End Sub

    Private Sub frmSSLMIS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Puts the form at the top left of the screen and removes its close button.
        cf.LD_DisableCloseButton(Handle)
        Top = 0 : Left = 0

        Try
            Dim lTitlesList As New ArrayList
            ' Only these three toolbar items are created; the Select Case in frmSSLMIS_itemclick
            ' matches their Name, while the enable loops match their Caption.
            With lTitlesList
                .Add("Default")
                Dim lDefExpIndex = .Add("Refresh")
                .Add("Exit")
            End With
            objToolbar.LD_ToolBar(Me, brMainMenu, Bar1, lTitlesList)

            ' Refresh starts disabled because there is no grid yet to export; each hint repeats
            ' its caption.
            For Each btnxx In brMainMenu.Items
                If btnxx.Caption = "Refresh" Then
                    btnxx.Enabled = False
                Else
                    btnxx.Enabled = True
                End If
                btnxx.Hint = btnxx.Caption
            Next
            If dtDispResult.Rows.Count > 0 Then
                PopulateGrid()
            End If

            ddpFromdate.Enabled = True
            ddpTodate.Enabled = True
            nchkEntireDate.Enabled = True
            leMISreportOption.Enabled = True
            WaitForm.Instance.Enable(Nothing) = False
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    Private Sub frmSSLMIS_itemclick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Names other than the three listed are ignored, and the match ignores case under
            ' Option Compare Text.
            Select Case e.Item.Name
                Case Is = "Default" : RaiseEvent DefaultClicked()
                Case Is = "Exit" : RaiseEvent ExitClicked()
                Case Is = "Refresh" : RaiseEvent RefreshClicked()
            End Select
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    Private Sub DoExit() Handles Me.ExitClicked
        If XtraMessageBox.Show("Exit from this screen ?", "Information - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Must be set before Close, or FormClosing would cancel it.
            mformclosing = True
            ' Turns the parent menu's items back on and records the exit in the audit log against
            ' the SSL MIS menu item.
            With frmMenu

                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuRptSSLMIS.Enabled = True

                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuRptSSLMIS)
            End With
            ' Unbinds the grid, then disposes and closes the form, then disposes gcConn.
            grConSSLMISDet.DataSource = Nothing
            Dispose(True)
            Close()
            gcConn.Dispose()
        End If
    End Sub
    Private Sub PopulateGrid()
        ' Binds the table's default view and makes the grid read-only.
        grConSSLMISDet.DataSource = dtDispResult.DefaultView
        grVwSSLMISDet.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' Runs when the lookup's handle is created and fills it only while it has no data source, so
    ''' the reference query runs once per lookup.
    ''' </summary>
    Private Sub prcFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles leMISreportOption.HandleCreated
        Dim sREF As String = ""
        Dim sREFCond As String = ""
        Try

            If leMISreportOption.Properties.DataSource Is Nothing Then
                sREF = sREF + "SELECT  REF.REF_CODE, REF.REF_DESC  "
                sREF = sREF + "from REF_MASTERS REF "
                ' Lists the REF_MASTERS rows whose type is the MIS_REPORTS value; each REF_CODE
                ' becomes one report option.
                sREF = sREF + ("where REF.REF_TYPE = " & REF_TYPE.MIS_REPORTS)
                sREF = sREF + " "

                ' For ORACLE the query gets " AND " plus a fresh SecureRnd value and is then
                ' encrypted with EncryptSql; other database types send the plain text to
                ' LD_GetdatatableDGR.
                If LD_GlobalDBType = "ORACLE" Then
                    gnxRand = SecureRnd()
                    sREF = sREF & " AND " & gnxRand

                    Logger.WriteLog(LogCategory.Information, "sREF FOR LIB CATEGORY " & sREF)
                    sREF = CCMService.Common.CommonCryptoEngine.EncryptSql(sREF, "ADM062")
                    Logger.WriteLog(LogCategory.Information, "Esql sREFCAT" & sREF)
                End If

                ' REF_CODE is both shown and stored, so the lookup Text equals the code that
                ' clearformFields matches. Typing autocompletes, the dropdown never opens, and
                ' Space closes it.
                With leMISreportOption
                    .Properties.DataSource = LD_GetdatatableDGR(sREF, salt, gnxSeed, DBType(0), sREFCond, LD_GlobalDBType).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("REF_CODE", 40, "Option"))
                    .Properties.DisplayMember = "REF_CODE"
                    .Properties.ValueMember = "REF_CODE"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If

        Catch ex As Exception
            ' Passes Nothing instead of Me as the owner of the error handling.
            HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub frmSSLMIS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim intRetValue As String

        Try
            ' Escape offers a choice: Yes resets the screen and No goes through DoExit, which asks
            ' again before closing.
            If e.KeyCode = Keys.Escape Then
                intRetValue = XtraMessageBox.Show("Press Yes to clear fields or press No to Exit", "Information - " & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If intRetValue = DialogResult.Yes Then
                    ' Ticking Entire Date fires nchkEntireDate_CheckedChanged only if the state
                    ' changes, so the two date texts are also cleared here.
                    nchkEntireDate.Checked = True
                    ddpFromdate.Text = ""
                    ddpTodate.Text = ""
                    grConSSLMISDet.DataSource = Nothing
                    ' After a reset there is no grid to export, so Refresh is disabled and the
                    ' other items are enabled.
                    For Each btnxx In brMainMenu.Items
                        If btnxx.Caption = "Refresh" Then
                            btnxx.Enabled = False
                        Else
                            btnxx.Enabled = True
                        End If

                    Next

                ElseIf intRetValue = DialogResult.No Then
                    RaiseEvent ExitClicked()
                End If
            End If

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the selected report. The inputs are checked in order: report option, date range when
    ''' Entire Date is unticked, From not after To, and To not after today. Any failure shows a
    ''' message, moves focus to the field and leaves the grid as it was.
    ''' </summary>
    Private Sub clearformFields() Handles Me.DefaultClicked
        Dim dtCliderDtls As New System.Data.DataTable
        Dim tempSSLResult As String = String.Empty
        Dim tempCusLkUp As String = String.Empty
        Dim dstemp As New DataSet
        Dim MisObj As New clsMISquery
        Dim orderby As String = ""

        Try
            Try

                If leMISreportOption.Text.Trim = "" Then
                    Dim rtnValue = XtraMessageBox.Show("Please select MIS Report Option", "Information - " & Text)
                    Dim blnFocus = leMISreportOption.Focus()
                    Exit Sub
                End If

                If nchkEntireDate.CheckState = CheckState.Unchecked Then
                    If ddpFromdate.Text = "" Or ddpTodate.Text = "" Then
                        Dim rtnValue = XtraMessageBox.Show("Enter the Entry Date Range", "Information - " & Text)
                        Dim blnFocus = ddpFromdate.Focus()
                        Exit Sub
                    End If
                End If

                ' With Entire Date ticked both texts are blank, so neither date check runs. Dates
                ' are parsed by the database as DD/MM/YYYY, and single quotes are doubled before
                ' being placed in the literal.
                If ddpFromdate.Text <> "" Then
                    tempSSLResult = ""
                    tempSSLResult = tempSSLResult + "SELECT TO_DATE('" & ddpFromdate.Text.Replace("'", "''") & "','DD/MM/YYYY') FRMDT, TO_DATE('" & ddpTodate.Text.Replace("'", "''") & "','DD/MM/YYYY') TODT FROM DUAL"
                    If LD_GlobalDBType = "ORACLE" Then
                        gnxRand = SecureRnd()
                        tempSSLResult = tempSSLResult & " AND " & gnxRand

                        Logger.WriteLog(LogCategory.Information, "sREF FOR LIB CATEGORY " & tempSSLResult)
                        tempSSLResult = CCMService.Common.CommonCryptoEngine.EncryptSql(tempSSLResult, "ADM062")
                        Logger.WriteLog(LogCategory.Information, "Esql sREFCAT" & tempSSLResult)
                    End If
                    dtCliderDtls = LD_GetdatatableDGR(tempSSLResult, salt, gnxSeed, DBType(0), orderby, LD_GlobalDBType)
                    ' If From is later than To, FRMDT exceeds TODT and the report is not run.
                    If CDate(dtCliderDtls.Rows(0)("FRMDT")) > CDate(dtCliderDtls.Rows(0)("TODT")) Then
                        Dim rtnValue = XtraMessageBox.Show("FromDate should be less than ToDate", "Information - " & Text)
                        Dim blnFocus = ddpFromdate.Focus()
                        Exit Sub
                    End If
                End If

                If ddpTodate.Text <> "" Then
                    tempSSLResult = ""
                    ' TRUNC(SYSDATE) is the database server's date at midnight, so a To date of
                    ' today passes and any later day fails.
                    tempSSLResult = tempSSLResult + "SELECT TO_DATE('" & ddpTodate.Text.Replace("'", "''") & "','DD/MM/YYYY') ENTRYTODT, TRUNC(SYSDATE) SYSDT FROM DUAL"
                    If LD_GlobalDBType = "ORACLE" Then
                        gnxRand = SecureRnd()
                        tempSSLResult = tempSSLResult & " AND " & gnxRand

                        Logger.WriteLog(LogCategory.Information, "sREF FOR LIB CATEGORY " & tempSSLResult)
                        tempSSLResult = CCMService.Common.CommonCryptoEngine.EncryptSql(tempSSLResult, "ADM062")
                        Logger.WriteLog(LogCategory.Information, "Esql sREFCAT" & tempSSLResult)
                    End If
                    dtCliderDtls = LD_GetdatatableDGR(tempSSLResult, salt, gnxSeed, DBType(0), orderby, LD_GlobalDBType)
                    If CDate(dtCliderDtls.Rows(0)("ENTRYTODT")) > CDate(dtCliderDtls.Rows(0)("SYSDT")) Then
                        Dim rtnValue = XtraMessageBox.Show("Todate should be less than Today Date", "Information - " & Text)
                        Dim blnFocus = ddpTodate.Focus()
                        Exit Sub
                    End If
                End If

                ' While results are shown, Default is disabled and Refresh, used for export, is
                ' enabled.
                For Each btnxx In brMainMenu.Items
                    If btnxx.Caption = "Default" Then
                        btnxx.Enabled = False
                    Else
                        btnxx.Enabled = True
                    End If
                Next

                ' The trimmed lookup text is matched against the SSLMISReportOptions values; each
                ' report method gets the checkbox state and the raw date texts.
                Select Case leMISreportOption.Text.Trim

                    Case CCMService.Entity.SSLMISReportOptions.ACCOUNTACTIVATION
                        dstemp = MisObj.comrptAccActivation(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text)

                    Case CCMService.Entity.SSLMISReportOptions.ACCOUNTACTIVATIONFINANCIAL
                        dstemp = MisObj.comrptAccActivFOS(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text)

                    Case CCMService.Entity.SSLMISReportOptions.SIPDETAILS
                        dstemp = MisObj.comrptSIPDetails(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text)

                    Case CCMService.Entity.SSLMISReportOptions.OTHERMIS
                        dstemp = MisObj.comrptOtherMIS(nchkEntireDate.CheckState, ddpFromdate.Text, ddpTodate.Text)

                End Select


                ' An empty result shows a message and disables Refresh again, but processing
                ' continues, so the empty table still replaces the previous grid.
                If dstemp.Tables(0).Rows.Count() = 0 Then

                    Dim rtnValue = XtraMessageBox.Show(Me, "There is no results filtered by the selected fields ", "Information - " & Text, MessageBoxButtons.OK)
                    For Each btnxx In brMainMenu.Items
                        If btnxx.Caption = "Refresh" Then
                            btnxx.Enabled = False
                        Else
                            btnxx.Enabled = True
                        End If
                    Next
                End If
                dtCliderDtls = dstemp.Tables(0)
                ' Unbinding and clearing the columns before rebinding makes the view build its
                ' columns from the new table, since each report can return a different set.
                grConSSLMISDet.DataSource = Nothing
                grVwSSLMISDet.Columns.Clear()
                grConSSLMISDet.DataSource = dtCliderDtls
                ' Every column except LINECNT is made read-only.
                For intAddCols As Integer = 0 To grVwSSLMISDet.Columns.Count - 1
                    If Not (grVwSSLMISDet.Columns(intAddCols).FieldName = "LINECNT") Then
                        grVwSSLMISDet.Columns(intAddCols).OptionsColumn.ReadOnly = True
                    End If
                Next

                ' Every report table must contain InstruId and LINECNT columns for this grouping
                ' and the summary below.
                grVwSSLMISDet.Columns("InstruId").GroupIndex = 1
                grVwSSLMISDet.ExpandAllGroups()
                grVwSSLMISDet.OptionsView.ShowGroupedColumns = True
                Dim item As GridGroupSummaryItem = New GridGroupSummaryItem()

                item.FieldName = "LINECNT" 'SumcolName
                ' Sums LINECNT within each InstruId group; with the n0 format a total of 12345
                ' displays as 12,345 in a culture that uses commas.
                item.SummaryType = DevExpress.Data.SummaryItemType.Sum
                item.DisplayFormat = "{0:n0}" 'Display with Comma Seperator
                item.ShowInGroupColumnFooter = grVwSSLMISDet.Columns("LINECNT") 'If u pass the particular column then summary found will only display under that column 
                ' Clearing first stops repeated runs from stacking duplicate group summaries.
                grVwSSLMISDet.GroupSummary.Clear()
                grVwSSLMISDet.GroupSummary.Add(item)
                grVwSSLMISDet.OptionsView.ShowFooter = True
                StylesOfGridView(grVwSSLMISDet)
                grVwSSLMISDet.BestFitColumns()

            Catch ex As Exception
                HandleException(ex, Me)
            End Try
        Finally
            ' Runs on every exit path, including the early Exit Sub after a failed check.
            If dstemp IsNot Nothing Then dstemp.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Exports the current grid view, with its grouping, to an xlsx in LDcommon, then offers the
    ''' parent menu's save dialog to copy it. Cancel or an empty name leaves only the LDcommon copy.
    ''' </summary>
    Private Sub DoSearch() Handles Me.RefreshClicked
        Dim strFile As String

        ' After an export Refresh is disabled and Default is enabled again, so a new report can be
        ' run.
        For Each btnxx In brMainMenu.Items
            If btnxx.Caption = "Refresh" Then
                btnxx.Enabled = False
            Else
                btnxx.Enabled = True
            End If
        Next

        ' The name is ConstFiles.SSLMIS followed by the eight digits of today's day, month and
        ' year, so exports made on the same day share one name.
        strFile = ConstFiles.SSLMIS & Now.ToString("ddMMyyyy") & ".xlsx"
        Try
            grVwSSLMISDet.ExportToXlsx(LDcommon & "\" & strFile)
            Dim rtnValue As DialogResult = XtraMessageBox.Show("SSL MIS Report exported to excel", Text)
            With frmMenu
                .Cmdlg.Title = "SSL MIS Report"
                .Cmdlg.InitialDirectory = LDcommon
                .Cmdlg.FileName = strFile
                .Cmdlg.CheckFileExists = False
                .Cmdlg.CheckPathExists = True
                Dim intButton As DialogResult = .Cmdlg.ShowDialog()
                If intButton <> DialogResult.OK Then Exit Sub
            End With

            If frmMenu.Cmdlg.FileName = "" Then

                Exit Sub
            Else
                UserFileName = frmMenu.Cmdlg.SafeFileName

                UserFullFileName = LDcommon & "\" & strFile
                UsercompletefileName = frmMenu.Cmdlg.FileName
                ' UCase comparison treats paths that differ only in case as the same file, so no
                ' copy onto itself is tried.
                If UCase(UserFullFileName) <> UCase(UsercompletefileName) Then

                    FileCopy(UserFullFileName, UsercompletefileName)
                End If

            End If


        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub nchkEntireDate_CheckedChanged(sender As Object, e As EventArgs) Handles nchkEntireDate.CheckedChanged
        ' Ticked clears and locks the dates so the report covers all dates. Unticked unlocks them
        ' and sets both to today, a one-day range that passes both date checks.
        If nchkEntireDate.CheckState = CheckState.Checked Then

            ddpFromdate.Enabled = False
            ddpTodate.Enabled = False

            ddpFromdate.Text = ""
            ddpTodate.Text = ""
        Else

            ddpFromdate.Enabled = True
            ddpTodate.Enabled = True
            ddpFromdate.DateTime = Today
            ddpTodate.DateTime = Today
        End If
    End Sub

    ''' <summary>
    ''' Returns a cryptographically random Single in the range [0, 1), using a new generator that
    ''' the Using block disposes.
    ''' </summary>
    Private Shared Function SecureRnd() As Single
        Dim bytes(3) As Byte
        Using rng = System.Security.Cryptography.RandomNumberGenerator.Create()
            rng.GetBytes(bytes)
        End Using
        ' Keeps the top 24 of 32 random bits and divides by 2^24. All-ones bytes give 16777215 /
        ' 16777216, just under 1, and zero bytes give 0.
        Return CSng((BitConverter.ToUInt32(bytes, 0) >> 8) / 16777216.0)
    End Function

End Class

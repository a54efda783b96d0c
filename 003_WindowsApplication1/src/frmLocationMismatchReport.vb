' Shows a report of follow-up history rows whose master location differs from the location where
' they were created, in three tabbed grids, one per history table. Toolbar clicks go through
' T_Bar2_ItemClick, which reloads the grids, exports the current tab, refreshes, closes the form,
' or opens the expression or grid-options dialog for the grid on the selected tab. Every query
' builds its SQL into the shared strSQLstring field, encrypts it when gGomApplicationMode is 1,
' and binds the resulting DataTable's DefaultView to a grid. sUpdateLocation writes each grid's
' rows to its own file under gstrCLProodpath, uploads the three files and passes their names to a
' stored procedure. Option Compare Text makes every string "=" and "<>" here case-insensitive,
' including the tab-page name checks in sExport.
Option Compare Text
Imports TORVEDOR.LDAppFunctions
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Renci.SshNet.Messages
Imports Oracle.ManagedDataAccess.Client
Imports TORVEDOR.LDNewFunctions

Public Class frmLocationMismatchReport
    ''' <summary>
    ''' Set to True together with bcloseinitiated only in the close branch of T_Bar2_ItemClick.
    ''' </summary>
    Private bclose As Boolean
    ''' <summary>
    ''' Shared SQL buffer: each query method clears it and then rebuilds it, so a query must finish
    ''' before the next one starts.
    ''' </summary>
    Dim strSQLstring As String = String.Empty
    Dim blnneo As Boolean = False
    Dim blnodin As Boolean = False
    Dim blncache As Boolean = False
    Dim blnOngrid As Boolean = False
    Dim bcloseinitiated As Boolean = False
    ''' <summary>
    ''' dt, dtneo and dtODIN hold the latest results for the first, second and third tab; each is
    ''' replaced whole on every load rather than merged.
    ''' </summary>
    Dim dt As New DataTable
    Dim dtneo As New DataTable()
    Dim dtODIN As New DataTable()
    Dim mnmenucnt As Integer = 0
    Dim bmenureset As Boolean = False
    Dim checktimer As New Timer
    Dim msfield As String
    Dim fname As String
    ''' <summary>
    ''' msCacheFile, msNeoFile and msOdinFile are set by sCreateLocationFiles and then read by
    ''' sUpdateLocation for the upload and the procedure parameters, so the files must be created
    ''' first.
    ''' </summary>
    Dim msCacheFile As String
    Dim msNeoFile As String
    Dim msOdinFile As String
    ''' <summary>
    ''' Per-row text buffer, reset before each line that sCreateLocationFiles writes.
    ''' </summary>
    Dim msLine As String
    Private ioLDToolBar As New LDToolBar
    Dim dtToLockedDetails As New DataTable
    Dim dtUnLockedDetails As New DataTable
    Dim objvalidate As clsValidate
    Dim objDepService As New LDcommonFunctions
    Dim lmname As String
    ''' <summary>
    ''' Check-box editor whose checked and unchecked states map to the decimals 1 and 0; it is
    ''' configured in the Load handler.
    ''' </summary>
    Private ChkRowselect As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' Layout menu for grvwonline; its NewcolumnName event is handled further down, so new columns
    ''' are added only to grvwonline.
    ''' </summary>
    Private WithEvents moShortCutMenu As New clsShortCutMenu
    ''' <summary>
    ''' Separate layout menu for grvwneo, so that grid's menu state stays apart from grvwonline's.
    ''' </summary>
    Private WithEvents moShortCutMenubank As New clsShortCutMenu
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region
#Region "FrmLoad"
    ''' <summary>
    ''' Builds the toolbar from the named tools, shows all three tabs with the first one selected,
    ''' and sets up the row-select check editor.
    ''' </summary>
    Private Sub frmLocationMismatchReport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim objtoolbar As New LDToolBar
        Dim alTools As New ArrayList
        alTools.Add("Save")
        ' ArrayList.Add returns the new item's position, so these locals hold the indexes 1 to 5
        ' of the tools after Save.
        Dim intrefresh As Integer = alTools.Add("Refresh")
        Dim intUnlock As Integer = alTools.Add("CloseWindow")
        Dim intonlinecount As Integer = alTools.Add("UserCount")
        Dim intExport As Integer = alTools.Add("Expression")
        Dim inticustom As Integer = alTools.Add("Customize")
        ' LD_ToolBar turns the tool list into bar items on Bar1; their ImageIndex values later
        ' drive the Select Case in T_Bar2_ItemClick.
        objtoolbar.LD_ToolBar(Me, Me.BarManagerRptAll, Me.Bar1, alTools)
        tbpagelocation1.PageVisible = True
        tbpagLocation2.PageVisible = True
        tbpaglocation3.PageVisible = True
        tabmain.SelectedTabPage = tbpagelocation1
        ' A null cell shows as unchecked, and a grayed state maps to 0, the same value as
        ' unchecked.
        With ChkRowselect
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = StyleIndeterminate.Unchecked
            .NullText = 0D
            .ValueGrayed = 0D
        End With
    End Sub
#End Region
#Region "FrmCode"
    ''' <summary>
    ''' Runs one query and binds its result to all three grids; the toolbar only calls it when at
    ''' least one grid already has rows.
    ''' </summary>
    Private Sub srefresh()
        Dim strsql As String = ""
        Dim objdaset As New DataTable
        Dim errflag As String = ""
        Try

            strSQLstring = ""
            strSQLstring = ""
            ' In application mode 1, a random number from Rnd (0 ≤ x < 1) is stored in the global
            ' gstrRandomNo and appended to the SQL. The text is then written to the audit log and
            ' encrypted; the same mode is passed to fnGetDataTable so it can handle the encrypted
            ' form.
            If gGomApplicationMode = 1 Then
                gstrRandomNo = CStr(Rnd())
                strSQLstring = strSQLstring & "" & gstrRandomNo
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Audit, "" & strSQLstring)
                strSQLstring = CCMService.Common.CommonCryptoEngine.EncryptSql(strSQLstring, "")
            End If
            ' errflag is filled by fnGetDataTable: its first two characters are a status that is
            ' checked, and the text from index 2 on is the message.
            objdaset = fnGetDataTable(strSQLstring, gstrUserId, gstrPassword, gstrDatabase(0), errflag, gGomApplicationMode)
            ' On a status mismatch the message is shown and the grids keep their previous data
            ' sources.
            If errflag.Substring(0, 2) <> "" Then
                Dim dresult As DialogResult = XtraMessageBox.Show(Me, errflag.Substring(2), "" & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' All three grids get the same DefaultView of one table, so they show the same rows.
            grcononline.DataSource = objdaset.DefaultView
            GrconNeo.DataSource = objdaset.DefaultView
            grconOdin.DataSource = objdaset.DefaultView

        Catch ex As Exception
            ' The exception is passed as an Object to mProcCatchblock; this method passes Nothing
            ' as the form argument, while the other handlers pass Me.
            Dim objerr As Object
            objerr = ex
            mProcCatchblock(objerr, Nothing)
            ex = objerr
        End Try

    End Sub
#End Region

#Region "Locationwise Data Fetching"
    ''' <summary>
    ''' Called by toolbar case 0 right after cleardata, so the grids are emptied before the three
    ''' tables are queried again.
    ''' </summary>
    Private Sub locationDatacaching()
        fillLocationData()
    End Sub

    ''' <summary>
    ''' Loads the three tabs in a fixed order: the first grid, then grvwneo, then grvwOdin. Each
    ''' fill catches its own exceptions, so a failure in one does not stop the ones after it.
    ''' </summary>
    Private Sub fillLocationData()
        Try
            Dim dtlocation As New DataTable
            Dim msSql As String = String.Empty
            ' The fill functions never use Return, so these locals receive Nothing; the work is
            ' done through the grids each fill binds.
            Dim objcache As Object = fillCachelocationData()
            Dim objneo As Object = fillNeoLocationDetail()
            Dim objodin As Object = fillOdinLocationDetail()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "CCM", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
#Region "Clear data of Cache"
    ''' <summary>
    ''' Unbinds all three grids so that an empty grid, not stale rows, is shown while a reload runs
    ''' or if it fails.
    ''' </summary>
    Public Function cleardata()
        Try
            grcononline.DataSource = Nothing
            GrconNeo.DataSource = Nothing
            grconOdin.DataSource = Nothing

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "CCM", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

#Region "Cache Fill Data"
    ''' <summary>
    ''' Loads the first tab from CL_FOLLOWUP_HISTORY_EXT into dt and binds it to grcononline.
    ''' </summary>
    Private Function fillCachelocationData()
        Try
            Dim msSql As String = String.Empty
            strSQLstring = ""
            strSQLstring &= "SELECT"
            ' The creation date is returned as text (day, month abbreviation, year and 24-hour
            ' time), so sorting that grid column sorts by string, not by date.
            strSQLstring &= vbNewLine & "LD_FOLLOWUP_IDENTIFIER, TO_CHAR(LD_CREATION_DATE, 'DD-Mon-YYYY HH24:mi:ss') CREATION_DATE, LD_ACCOUNTNUMBER , "
            strSQLstring &= vbNewLine & "LD_CREATED_AT LOCATION, LD_CREATED_BY USER_ID, LD_MASTER_LOCATION OWNER_LOCATION, "
            strSQLstring &= vbNewLine & "LD_MASTER_EMPLOYEE_OWNER OWNER, LD_ACCOUNT_STATUS STATUS, LD_PRODUCT_CATEGORY, "
            strSQLstring &= vbNewLine & "'' OWNER_LOCATION_NEW"
            strSQLstring &= vbNewLine & "FROM"
            strSQLstring &= vbNewLine & "CL_FOLLOWUP_HISTORY_EXT"
            ' Keeps only rows whose location action is 'C' and whose master location differs from
            ' the created-at location. Rows are ordered by created-at location, so one location's
            ' mismatches appear together.
            strSQLstring &= vbNewLine & "WHERE LD_LOCATION_ACTION = 'C'"
            strSQLstring &= vbNewLine & "AND LD_MASTER_LOCATION <> LD_CREATED_AT"
            strSQLstring &= vbNewLine & "ORDER BY LD_CREATED_AT"
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""

            ' Same mode-1 random suffix, audit log and encryption step as in srefresh.
            If gGomApplicationMode = 1 Then
                gstrRandomNo = CStr(Rnd())
                strSQLstring = strSQLstring & "" & gstrRandomNo
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Audit, "" & strSQLstring)
                strSQLstring = CCMService.Common.CommonCryptoEngine.EncryptSql(strSQLstring, "")
            End If
            ' Unlike srefresh, this method never checks the error text in msSql; a failed query
            ' shows up as an exception caught below.
            dt = fnGetDataTable(strSQLstring, gstrUserId, gstrPassword, gstrDatabase(0), msSql, gGomApplicationMode)
            ' The log is written after the call, so in mode 1 it records the encrypted SQL text.
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Audit, "Location Go : " & strSQLstring)
            ' Binding DefaultView lets grid sorting and filtering act on a view without changing
            ' dt itself.
            grcononline.DataSource = dt.DefaultView
        Catch ex As Exception
            Dim objerr As Object
            objerr = ex
            mProcCatchblock(objerr, Me)
            ex = objerr
        End Try
    End Function
#End Region
#Region "Cache Neo data fetching"
    ''' <summary>
    ''' Same query as fillCachelocationData, but against the second history table; it fills dtneo
    ''' and binds GrconNeo.
    ''' </summary>
    Private Function fillNeoLocationDetail()
        Try
            Dim msSql As String = String.Empty


            strSQLstring = ""
            strSQLstring &= "SELECT"
            strSQLstring &= vbNewLine & "LD_FOLLOWUP_IDENTIFIER, TO_CHAR(LD_CREATION_DATE, 'DD-Mon-YYYY HH24:mi:ss') CREATION_DATE, LD_ACCOUNTNUMBER , "
            strSQLstring &= vbNewLine & "LD_CREATED_AT LOCATION, LD_CREATED_BY USER_ID, LD_MASTER_LOCATION OWNER_LOCATION, "
            strSQLstring &= vbNewLine & "LD_MASTER_EMPLOYEE_OWNER OWNER, LD_ACCOUNT_STATUS STATUS, LD_PRODUCT_CATEGORY, "
            strSQLstring &= vbNewLine & "'' OWNER_LOCATION_NEW"
            strSQLstring &= vbNewLine & "FROM"
            ' Only the source table differs from the other two fills; the column aliases match, so
            ' all three grids share one column layout.
            strSQLstring &= vbNewLine & "CL_FOLLOWUP_HISTORY_1STION"
            strSQLstring &= vbNewLine & "WHERE LD_LOCATION_ACTION = 'C'"
            strSQLstring &= vbNewLine & "AND LD_MASTER_LOCATION <> LD_CREATED_AT"
            strSQLstring &= vbNewLine & "ORDER BY LD_CREATED_AT"
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""

            If gGomApplicationMode = 1 Then
                gstrRandomNo = CStr(Rnd())
                strSQLstring = strSQLstring & "" & gstrRandomNo
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Audit, "" & strSQLstring)
                strSQLstring = CCMService.Common.CommonCryptoEngine.EncryptSql(strSQLstring, "")
            End If
            ' Its result replaces dtneo whole; nothing from the previous load is kept.
            dtneo = fnGetDataTable(strSQLstring, gstrUserId, gstrPassword, gstrDatabase(0), msSql, gGomApplicationMode)
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Audit, "Location neo Go : " & strSQLstring)
            GrconNeo.DataSource = dtneo.DefaultView
        Catch ex As Exception
            Dim objerr As Object
            objerr = ex
            mProcCatchblock(objerr, Me)
            ex = objerr
        End Try
    End Function
#End Region
#Region "Cache Odin data fetching"
    ''' <summary>
    ''' Same query against the third history table; it fills dtODIN and binds grconOdin.
    ''' </summary>
    Private Function fillOdinLocationDetail()
        Try
            Dim msSql As String = String.Empty


            strSQLstring = ""
            strSQLstring &= "SELECT"
            strSQLstring &= vbNewLine & "LD_FOLLOWUP_IDENTIFIER, TO_CHAR(LD_CREATION_DATE, 'DD-Mon-YYYY HH24:mi:ss') CREATION_DATE, LD_ACCOUNTNUMBER , "
            strSQLstring &= vbNewLine & "LD_CREATED_AT LOCATION, LD_CREATED_BY USER_ID, LD_MASTER_LOCATION OWNER_LOCATION, "
            strSQLstring &= vbNewLine & "LD_MASTER_EMPLOYEE_OWNER OWNER, LD_ACCOUNT_STATUS STATUS, LD_PRODUCT_CATEGORY, "
            strSQLstring &= vbNewLine & "'' OWNER_LOCATION_NEW"
            strSQLstring &= vbNewLine & "FROM"
            ' Third source table; its WHERE and ORDER BY clauses match the other two fills.
            strSQLstring &= vbNewLine & "CL_FOLLOWUP_HISTORY_2NDION"
            strSQLstring &= vbNewLine & "WHERE LD_LOCATION_ACTION = 'C'"
            strSQLstring &= vbNewLine & "AND LD_MASTER_LOCATION <> LD_CREATED_AT"
            strSQLstring &= vbNewLine & "ORDER BY LD_CREATED_AT"
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""
            strSQLstring &= ""

            If gGomApplicationMode = 1 Then
                gstrRandomNo = CStr(Rnd())
                strSQLstring = strSQLstring & "" & gstrRandomNo
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Audit, "" & strSQLstring)
                strSQLstring = CCMService.Common.CommonCryptoEngine.EncryptSql(strSQLstring, "")
            End If
            ' Errors surface only as exceptions here, which mProcCatchblock receives with this
            ' form.
            dtODIN = fnGetDataTable(strSQLstring, gstrUserId, gstrPassword, gstrDatabase(0), msSql, gGomApplicationMode)
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Audit, "Location Odin Go : " & strSQLstring)
            grconOdin.DataSource = dtODIN.DefaultView
        Catch ex As Exception
            Dim objerr As Object
            objerr = ex
            mProcCatchblock(objerr, Me)
            ex = objerr
        End Try
    End Function
#End Region


#Region "Export Grid "
    ''' <summary>
    ''' Asks for an .xlsx target, defaulting to Export.xlsx, and returns the chosen path; when the
    ''' dialog is not confirmed, the fallback value is returned instead.
    ''' </summary>
    Private Function fnSaveData(ByVal strName As String) As String
        Dim sfd As New SaveFileDialog
        sfd.Filter = "xlsx files (*.xlsx)|*.xlsx"
        sfd.FileName = "Export.xlsx"
        ' ShowDialog blocks until the user closes the dialog, so the export call after it always
        ' receives a final answer.
        If sfd.ShowDialog = DialogResult.OK Then
            Return sfd.FileName
        End If
        Return ""
    End Function


#End Region
    ''' <summary>
    ''' Exports only the grid on the selected tab. Each tab is checked by the page's Name string in
    ''' its own If block, so at most one block matches.
    ''' </summary>
    Private Sub sExport()

        Try
            Dim istrname As String
            ' Option Compare Text makes this name check case-insensitive.
            If tabmain.SelectedTabPage.Name = "tbpagelocation1" Then
                istrname = "Cache Data"
                ' RowCount counts the rows the view currently shows, so filtering can bring it
                ' under the limit. 60,000 rows take the normal export path; 60,001 go to the
                ' background Excel export plus the message asking the user to filter.
                If grvwonline.RowCount > 60000 Then
                    Dim strFilepath As String = fnSaveData(istrname)
                    ExportfilteredToExcelinPblackgrd(grvwonline, strFilepath, "")
                    XtraMessageBox.Show(Me, "Row count exceeded,Please filter results based on ACCOUNTNUMBER/MASTERLOCATION/CREATEDLOCATION", "" & Me.Text, MessageBoxButtons.OK)
                Else
                    ' Normal export through the shared storenumbersascolheads helper, with the
                    ' same string used for both name arguments.
                    storenumbersascolheads(grvwonline, Me, True, istrname, istrname, False, True, False)

                End If
            End If

            ' Second tab: same threshold and export paths, applied to grvwneo.
            If tabmain.SelectedTabPage.Name = "tbpagLocation2" Then
                istrname = "Cache 1st'ion Data"
                If grvwneo.RowCount > 60000 Then
                    Dim strFilepath As String = fnSaveData(istrname)
                    ExportfilteredToExcelinPblackgrd(grvwneo, strFilepath, "")
                    XtraMessageBox.Show(Me, "Row count exceeded,Please filter results based on ACCOUNTNUMBER/MASTERLOCATION/CREATEDLOCATION", "" & Me.Text, MessageBoxButtons.OK)
                Else
                    storenumbersascolheads(grvwneo, Me, True, istrname, istrname, False, True, False)

                End If
            End If

            ' Third tab: same threshold and export paths, applied to grvwOdin.
            If tabmain.SelectedTabPage.Name = "tbpaglocation3" Then
                istrname = "Pchn Data"
                If grvwOdin.RowCount > 60000 Then
                    Dim strFilepath As String = fnSaveData(istrname)
                    ExportfilteredToExcelinPblackgrd(grvwOdin, strFilepath, "")
                    XtraMessageBox.Show(Me, "Row count exceeded,Please filter results based on ACCOUNTNUMBER/MASTERLOCATION/CREATEDLOCATION", "" & Me.Text, MessageBoxButtons.OK)
                Else
                    storenumbersascolheads(grvwOdin, Me, True, istrname, istrname, False, True, False)
                End If
            End If

        Catch ex As Exception
            Dim objerr As Object
            objerr = ex
            mProcCatchblock(objerr, Me)
            ex = objerr
        End Try

    End Sub
#Region "Expression editor"
    ''' <summary>
    ''' Opens the expression dialog for the grid on the selected tab. Tabs are matched by reference,
    ''' so if none matches, ExpressionGridView is left unset.
    ''' </summary>
    Private Sub sExpressionEditor()
        Dim ochildform As New FrmExpression
        ' Places the modal dialog 50 pixels right of and 100 pixels below the form's top-left
        ' corner.
        ochildform.Location = New System.Drawing.Point(Me.Location.X + 50, Me.Location.Y + 100)
        If tabmain.SelectedTabPage Is tbpagelocation1 Then
            ochildform.ExpressionGridView = grvwonline
        End If
        If tabmain.SelectedTabPage Is tbpagLocation2 Then
            ochildform.ExpressionGridView = grvwneo
        End If
        If tabmain.SelectedTabPage Is tbpaglocation3 Then
            ochildform.ExpressionGridView = grvwOdin
        End If
        Dim dr As DialogResult
        ' Shown modally with this form as owner; the returned result is not checked.
        dr = ochildform.ShowDialog(Me)
    End Sub
#End Region
#Region "Grid Option"
    ''' <summary>
    ''' Same tab-to-grid mapping as sExpressionEditor, but opens the grid-options dialog through
    ''' grvOption.
    ''' </summary>
    Private Sub sCustomize()
        Dim ochildform As New FrmGridOptions
        ochildform.Location = New System.Drawing.Point(Me.Location.X + 50, Me.Location.Y + 100)
        If tabmain.SelectedTabPage Is tbpagelocation1 Then
            ochildform.grvOption = grvwonline
        End If
        If tabmain.SelectedTabPage Is tbpagLocation2 Then
            ochildform.grvOption = grvwneo
        End If
        If tabmain.SelectedTabPage Is tbpaglocation3 Then
            ochildform.grvOption = grvwOdin
        End If
        ochildform.ShowDialog(Me)
    End Sub
#End Region

    ''' <summary>
    ''' Dispatches a toolbar click by the clicked item's ImageIndex, not by its caption.
    ''' </summary>
    Private Sub T_Bar2_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerRptAll.ItemClick


        Select Case e.Item.ImageIndex
            ' Reload: unbind first, then run the three table fills.
            Case 0
                cleardata()
                locationDatacaching()
            Case 1
                sExport()
            Case 2
                ' And evaluates all three counts; the message appears only when every grid is
                ' empty, and otherwise srefresh runs.
                If grvwonline.RowCount = 0 And grvwOdin.RowCount = 0 And grvwneo.RowCount = 0 Then
                    Dim dresultNoValues As DialogResult = XtraMessageBox.Show("No records to Refresh")
                    Exit Sub
                Else
                    srefresh()
                End If
            Case 3
                ' Nothing is released unless the user answers Yes; any other answer leaves the
                ' form open.
                If MessageBox.Show("Do you want to close?", "Lending System - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    bclose = True
                    bcloseinitiated = True
                    ' These object references are dropped before the menu items below are enabled
                    ' again.
                    objDepService = Nothing
                    ioLDToolBar = Nothing
                    dtToLockedDetails = Nothing
                    ' Re-enables the parent menu items, including the one for this report, so the
                    ' report can be reopened after this form closes.
                    With frmMenu
                        .mnucompparameter.Enabled = True
                        .mnCompany.Enabled = True
                        .mnumandatory.Enabled = True
                        .mnuResetDisplay.Enabled = True
                        .mnulocationmismatch.Enabled = True

                    End With
                    ' Dispose is called with True before Close.
                    Dispose(bcloseinitiated)
                    Me.Close()
                Else
                    Exit Sub

                End If

            Case 4
                sExpressionEditor()
            Case 5
                sCustomize()

        End Select


    End Sub
#Region "Location update"
    ''' <summary>
    ''' Sends the three grids' rows to the server as files and then runs a procedure on them, with
    ''' the file names passed as parameters.
    ''' </summary>
    Private Sub sUpdateLocation()
        Try
            ' Same all-grids-empty guard as toolbar case 2, using the same message text.
            If grvwonline.RowCount = 0 And grvwOdin.RowCount = 0 And grvwneo.RowCount = 0 Then
                Dim dresultNoValues As DialogResult = XtraMessageBox.Show("No records to Refresh")
                Exit Sub
            End If
            ' Must run before the uploads, because it sets msCacheFile, msNeoFile and msOdinFile;
            ' an exception from it is caught by this method's handler.
            sCreateLocationFiles()
            ' Uploads stop at the first failure, so a later file is never sent when an earlier one
            ' failed.
            If Not fnUploadFile(gstrCLProodpath, msCacheFile) Then Exit Sub
            If Not fnUploadFile(gstrCLProodpath, msNeoFile) Then Exit Sub
            If Not fnUploadFile(gstrCLProodpath, msOdinFile) Then Exit Sub
            ' The DialogResult is held as a string and compared with the numeric values 6 (Yes), 7
            ' (No) and 2 (Cancel).
            Dim strresult As String = XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.YesNoCancel)
            If strresult = 6 Then
                Dim alParams As New ArrayList
                Dim strreturn As String
                ' The parameters carry the user's location code and the three uploaded file names,
                ' in the order cache, neo, Odin.
                With alParams
                    .Add("")
                    .Add("")
                    .Add("")
                    .Add("")
                    .Add("" & gstrLocationCode)
                    .Add("" & msCacheFile)
                    .Add("" & msNeoFile)
                    .Add("" & msOdinFile)
                End With
                ' The procedure result uses the same format as fnGetDataTable's error text: a
                ' two-character status, then the message from index 2.
                strreturn = fnExecuteProcedure("", alParams, gstrUserId, gstrPassword, gstrDatabase(0), 1)
                ' On a status mismatch the message is shown and the method ends; otherwise the
                ' same slice is shown as the result.
                If strreturn.Substring(0, 2) <> "" Then
                    XtraMessageBox.Show(strreturn.Substring(2), "" & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(strreturn.Substring(2), "" & Me.Text, MessageBoxButtons.OK)
            ElseIf strresult = 7 Then
                Exit Sub
            ElseIf strresult = 2 Then
                fillLocationData()
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "CCM", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one text file per grid into gstrCLProodpath and records each file's name in its field
    ''' for sUpdateLocation.
    ''' </summary>
    Private Sub sCreateLocationFiles()
        Dim strCacheFilePath As String
        Dim intRow As Integer
        Dim swFile As System.IO.StreamWriter = Nothing
        Try
            strCacheFilePath = ""
            fname = Format(Now, "") & ""
            msCacheFile = "" & fname
            ' The file name comes from the current time via Format(Now, ...), so calls at
            ' different times produce different names.
            strCacheFilePath = gstrCLProodpath & "\" & msCacheFile
            ' An existing file with the same name is deleted first; the writer below also opens
            ' with append set to False.
            If System.IO.File.Exists(strCacheFilePath) Then
                Kill(strCacheFilePath)
            End If
            ' Encoding.Default writes with the platform's default encoding rather than a fixed
            ' one.
            swFile = New System.IO.StreamWriter(strCacheFilePath, False, System.Text.Encoding.Default)
            Dim strNeoFilePath, strOdinFilePath As String
            With grvwonline
                ' Rows are written in the view's current order, so sorting and filtering in the
                ' grid decide what goes into the file.
                For intRow = 0 To .RowCount - 1
                    ' The loop ends early when this check on the trimmed cell matches; rows after
                    ' that point are not written.
                    If .GetRowCellValue(intRow, "").ToString().Trim() = " " Then
                        Exit For
                    End If
                    msLine = ""
                    msLine &= .GetRowCellValue(intRow, "").ToString() & ""
                    swFile.WriteLine(msLine)
                Next
            End With
            ' A closing line is written after the rows, before the writer is closed.
            swFile.WriteLine("")
            swFile.Close()

            ' The second and third files repeat the same steps for grvwneo and grvwOdin, each with
            ' its own writer.
            strNeoFilePath = ""
            fname = Format(Now, "") & ""
            msNeoFile = "" & fname
            strNeoFilePath = gstrCLProodpath & "\" & msNeoFile
            If System.IO.File.Exists(strNeoFilePath) Then Kill(strNeoFilePath)
            swFile = New System.IO.StreamWriter(strNeoFilePath, False, System.Text.Encoding.Default)
            With grvwneo
                For intRow = 0 To .RowCount - 1
                    If .GetRowCellValue(intRow, "").ToString().Trim() = " " Then
                        Exit For
                    End If
                    msLine = ""
                    msLine &= .GetRowCellValue(intRow, "").ToString() & ""
                    swFile.WriteLine(msLine)
                Next
            End With
            swFile.WriteLine("")
            swFile.Close()

            strOdinFilePath = ""
            fname = Format(Now, "") & ""
            msOdinFile = "" & fname
            strOdinFilePath = gstrCLProodpath & "\" & msOdinFile
            If System.IO.File.Exists(strOdinFilePath) Then Kill(strOdinFilePath)
            swFile = New System.IO.StreamWriter(strOdinFilePath, False, System.Text.Encoding.Default)
            With grvwOdin
                For intRow = 0 To .RowCount - 1
                    If .GetRowCellValue(intRow, "").ToString().Trim() = " " Then
                        Exit For
                    End If
                    msLine = ""
                    msLine &= .GetRowCellValue(intRow, "").ToString() & ""
                    swFile.WriteLine(msLine)
                Next
            End With
            swFile.WriteLine("")
            swFile.Close()
        Catch ex As Exception
            ' Rethrows, so the caller's handler reports the error; Finally still runs first.
            Throw
        Finally
            ' Closes whichever writer was open when an exception occurred; closing a writer that
            ' is already closed has no effect.
            If swFile IsNot Nothing Then swFile.Close()
        End Try
    End Sub
#End Region
#Region "New column"
    ''' <summary>
    ''' Adds or updates an unbound column on grvwonline from the menu's details string, lets the
    ''' user edit its expression, stores it through a procedure and saves the layout.
    ''' </summary>
    Private Sub moShortCutMenu_NewcolumnName(ByVal strColumnDetails As String) Handles moShortCutMenu.NewcolumnName
        Dim strFieldName As String = ""
        Dim strCaption As String = ""
        Dim intWidth As Integer
        Dim strSummary As String = ""
        Dim strType As String = ""
        Dim strSql As String = ""
        Try
            ' A blank details string does nothing; otherwise the split must give at least five
            ' parts, or the indexing throws and the catch handles it.
            If strColumnDetails.ToString().Trim() <> "" Then
                Dim arrDetails As String() = Split(strColumnDetails, "", -1, CompareMethod.Text)
                strFieldName = arrDetails(0).Trim()
                strCaption = arrDetails(1).Trim()
                ' CInt throws on a width that is not numeric, which also ends in the catch block.
                intWidth = CInt(arrDetails(2).Trim())
                strSummary = arrDetails(3).Trim()
                strType = arrDetails(4).Trim()
                ' The column is added only when no GridColumn with that field name exists, so
                ' running again for the same field updates the existing column.
                If Not TypeOf grvwonline.Columns.ColumnByFieldName(strFieldName) Is DevExpress.XtraGrid.Columns.GridColumn Then grvwonline.Columns.AddField(strFieldName)
                ' A visible index larger than the column count puts the column after the other
                ' visible columns.
                grvwonline.Columns(strFieldName).VisibleIndex = 50
                Dim dtExpr As DataTable
                Dim strErr As String
                Dim alParams As ArrayList
                Dim strExpr, strResult As String
                ' The type decides the unbound data type; the two numeric cases also set a numeric
                ' display format.
                Select Case strType
                    Case ""
                        grvwonline.Columns(strFieldName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        grvwonline.Columns(strFieldName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        grvwonline.Columns(strFieldName).DisplayFormat.FormatString = ""
                    Case ""
                        grvwonline.Columns(strFieldName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        grvwonline.Columns(strFieldName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        grvwonline.Columns(strFieldName).DisplayFormat.FormatString = ""
                    Case ""
                        grvwonline.Columns(strFieldName).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                    Case ""
                        grvwonline.Columns(strFieldName).UnboundType = DevExpress.Data.UnboundColumnType.String
                End Select
                grvwonline.Columns(strFieldName).Caption = strCaption
                grvwonline.Columns(strFieldName).Width = intWidth
                grvwonline.Columns(strFieldName).Name = strFieldName
                ' A sum summary is added only when the summary flag matches and the type is one of
                ' the two numeric kinds.
                If strSummary = "" Then
                    If strType = "" Or strType = "" Then
                        grvwonline.Columns(strFieldName).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        If strType = "" Then
                            grvwonline.Columns(strFieldName).SummaryItem.DisplayFormat = ""
                        Else
                            grvwonline.Columns(strFieldName).SummaryItem.DisplayFormat = ""
                        End If
                    End If
                End If
                strSql = ""
                strSql &= ""
                strSql &= ""
                strSql &= ""
                strSql &= ""
                ' Single quotes in the field name and user id are doubled, so a value such as O'K
                ' is sent as O''K inside the SQL literal.
                strSql &= "" & strFieldName.ToUpper().Replace("'", "''") & ""
                strSql &= ""
                strSql &= "" & gstrUserId.ToUpper().Replace("'", "''") & ""
                If gGomApplicationMode = 1 Then
                    gstrRandomNo = CStr(Rnd())
                    strSql = strSql & "" & gstrRandomNo
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Audit, "" & strSql)
                    strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "")
                End If
                strErr = String.Empty
                ' Uses the same two-character status check on strErr as elsewhere; on a mismatch
                ' the method stops before the editor opens.
                dtExpr = fnGetDataTable(strSql, gstrUserId, gstrPassword, gstrDatabase(0), strErr, gGomApplicationMode)
                If strErr.Substring(0, 2) <> "" Then
                    XtraMessageBox.Show(strErr.Substring(2), "" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' A stored row, if one is returned, gives the starting expression; otherwise the
                ' column keeps whatever expression it already had.
                If dtExpr.Rows.Count > 0 Then grvwonline.Columns(strFieldName).UnboundExpression = dtExpr.Rows(0)("")
                ' Opens DevExpress's expression editor, so strExpr below holds the user's edited
                ' expression.
                grvwonline.ShowUnboundExpressionEditor(grvwonline.Columns(strFieldName))
                alParams = New ArrayList
                strExpr = grvwonline.Columns(strFieldName).UnboundExpression
                ' An expression that is blank after trimming is replaced before being sent.
                If strExpr.Trim() = Nothing Then strExpr = ""
                alParams.Add("")
                alParams.Add("")
                alParams.Add("")
                alParams.Add("" & gstrUserId.ToUpper())
                alParams.Add("" & strFieldName.ToUpper())
                alParams.Add("" & grvwonline.Columns(strFieldName).Caption)
                alParams.Add("" & strExpr)
                alParams.Add("" & strType)
                alParams.Add("" & moShortCutMenu.LayoutName)
                alParams.Add("" & grvwonline.Columns(strFieldName).Width)
                alParams.Add("" & If(dtExpr.Rows.Count > 0, dtExpr.Rows(0)(""), ""))
                ' Saves the column definition, including caption, expression, type, layout name
                ' and width, together with the stored value read above.
                strResult = fnExecuteProcedure("", alParams, gstrUserId, gstrPassword, gstrDatabase(0), 1)
                If strResult.Substring(0, 2) <> "" Then
                    XtraMessageBox.Show(strResult.Substring(2), "" & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                XtraMessageBox.Show(strResult.Substring(2), "" & Me.Text, MessageBoxButtons.OK)
                ' The layout is written to an XML file only after the procedure reports success.
                grvwonline.SaveLayoutToXml(gstrCLProodpath & "_" & Me.Text & ".xml", DevExpress.Utils.OptionsLayoutBase.FullLayout)
                ' Layout saving uses report id 7, the same id set on the menus in the pop-up
                ' handlers.
                Dim blnSaved As Boolean = fnSaveUserLayout(7, Me.Text & "", moShortCutMenu.LayoutName, moShortCutMenu.IsDefaultLayout)
            End If
        Catch ex As Exception
            Dim objerr As Object
            objerr = ex
            mProcCatchblock(objerr, Me)
            ex = objerr
        End Try
    End Sub
#End Region
#Region "Popupmenu Code block"

    ''' <summary>
    ''' Prepares the layout menu for grvwonline: a row click records the clicked row's first-column
    ''' value, and a column-header click saves the layout and swaps in the layout menu.
    ''' </summary>
    Private Sub GridOngrid_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles grvwonline.PopupMenuShowing
        Dim mslayoutname As String = ""
        ' The layout file name is the form caption with spaces removed plus ".xml"; a caption "Loc
        ' Report" gives "LocReport.xml".
        mslayoutname = Me.Text.Replace(" ", "").Trim() & ".xml"
        Try
            If grvwonline.Columns.Count > 0 Then
                ' Row menus only record the client code; they do not replace the menu.
                If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then
                    moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                    ' The value comes from Columns(0), so reordering the columns changes which
                    ' field is read.
                    moShortCutMenu.pcClientCodeProperty = grvwonline.GetRowCellValue(e.HitInfo.RowHandle, grvwonline.Columns(0).FieldName)
                End If
            End If
            ' Or evaluates both tests; header and column-button clicks both show the layout menu.
            If e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.Column Or e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.ColumnButton Then
                ' Underscores in the name become spaces in the saved path, while pcXmlFileName
                ' keeps the unmodified name.
                grvwonline.SaveLayoutToXml(gstrCLProodpath & "\" & mslayoutname.Replace("_", " "), DevExpress.Utils.OptionsLayoutBase.FullLayout)
                moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                moShortCutMenu.pnReportId = 7
                moShortCutMenu.pcXmlFileName = mslayoutname
                moShortCutMenu.pcReportName = Me.Text
                moShortCutMenu.pccurrentgrid = grvwonline
                ' The returned menu replaces the grid's default header menu.
                e.Menu = moShortCutMenu.fnCreateLayoutMenu(grvwonline, e.Menu)

            End If

        Catch ex As Exception
            Dim objerr As Object
            objerr = ex
            mProcCatchblock(objerr, Me)
            ex = objerr
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as the grvwonline handler, but for grvwneo and its own moShortCutMenubank.
    ''' </summary>
    Private Sub grvwneo_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles grvwneo.PopupMenuShowing
        Dim mslayoutname As String = ""
        mslayoutname = Me.Text.Replace(" ", "").Trim() & ".xml"
        Try
            If grvwneo.Columns.Count > 0 Then
                If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then
                    ' Because this menu is moShortCutMenubank, NewcolumnName events raised from
                    ' this grid's menu are not handled in this class.
                    moShortCutMenubank.sbSetMDIForm(Me.MdiParent)
                    moShortCutMenubank.pcClientCodeProperty = grvwneo.GetRowCellValue(e.HitInfo.RowHandle, grvwneo.Columns(0).FieldName)
                End If
            End If
            If e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.Column Or e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.ColumnButton Then
                grvwneo.SaveLayoutToXml(gstrCLProodpath & "\" & mslayoutname.Replace("_", " "), DevExpress.Utils.OptionsLayoutBase.FullLayout)
                moShortCutMenubank.sbSetMDIForm(Me.MdiParent)
                moShortCutMenubank.pnReportId = 7
                moShortCutMenubank.pcXmlFileName = mslayoutname
                moShortCutMenubank.pcReportName = Me.Text
                moShortCutMenubank.pccurrentgrid = grvwneo
                e.Menu = moShortCutMenubank.fnCreateLayoutMenu(grvwneo, e.Menu)
            End If

        Catch ex As Exception
            Dim objerr As Object
            objerr = ex
            mProcCatchblock(objerr, Me)
            ex = objerr
        End Try

    End Sub
#End Region

End Class

' Loads import and export data into this form's grids and lookups, then exports the main grid. The
' firm lookup's validation fills the exchange lookup, and the option combo rebinds the main grid.
' Both build their SQL through _clsieLDC and run it through SQLQuery against servicename. Option
' Compare Text makes every "=" string test here case-insensitive, so option matches ignore the
' text's casing.
Option Compare Text

Imports System.IO
Imports CCMService.Common
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmImpData
    Inherits DevExpress.XtraEditors.XtraForm

    Private getoption As String
    Private _getoption As String
    Private optionValue As String
    Private _verifiedby As String
    Private _clsieLDC As TORVEDOR.clsImportExport

    ''' <summary>
    ''' Sets the menu form's logo and motto layering from this form's state. When Maximized, the
    ''' items are sent back. PnlApexMoto goes last, so it ends lowest and the label stays above it.
    ''' When Minimized or Normal, they are brought forward. lblapexMoto comes last and ends topmost,
    ''' again over its panel.
    ''' </summary>
    Private Sub frmImpData_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf WindowState = FormWindowState.Minimized Or WindowState = FormWindowState.Normal Then
            With frmMenu
                .PicApexLogo.BringToFront()
                .PnlCntrApexlogo.BringToFront()
                .PnlApexMoto.BringToFront()
                .lblapexMoto.BringToFront()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the exchange lookup's source whenever the firm lookup is validated. Only getoption
    ''' values matching gconOption3 or gconOption4 change anything.
    ''' </summary>
    Private Sub lefirm_Validated(sender As Object, e As EventArgs) Handles lefirm.Validated
        Dim condition As String = ""
        If getoption = gconOption3 Then
            With leexchange
                ' Query 4 is filtered by the chosen firm, while query 5 below ignores the firm.
                condition += _clsieLDC.getImportgriddata(CmbDataimport, 4, CStr(lefirm.EditValue), servicename)
                .Properties.DataSource = SQLQuery(condition, servicename)
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.ShowPopupShadow = False
                ' Columns are added only while none exist, so repeated validation does not
                ' duplicate them.
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo(gconLookupEdit, 20, gconLookupCaption))
                End If
                .Properties.DisplayMember = gconLookupEdit
                .Properties.ValueMember = gconLookupEdit
            End With
        End If
        If getoption = gconOption4 Then
            With leexchange
                condition += _clsieLDC.getImportgriddata(CmbDataimport, 5, "", servicename)
                .Properties.DataSource = SQLQuery(condition, servicename)
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.ShowPopupShadow = False
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo(gconLookupEdit, 20, gconLookupCaption))
                    .Properties.Columns.Add(New LookUpColumnInfo(gconcol1, 10, gconcol1))
                End If
                .Properties.DisplayMember = gconLookupEdit
                ' For this option the shown caption comes from gconLookupEdit, but EditValue takes
                ' gconcol1.
                .Properties.ValueMember = gconcol1
            End With
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the main grid to the query chosen by the combo's text.
    ''' </summary>
    Private Sub cbokraoption_EditValueChanged(sender As Object, e As EventArgs) Handles cbokraoption.EditValueChanged
        Try
            ' Unbinding and clearing the columns first lets the grid build columns for the new
            ' result's schema.
            grConMain.DataSource = Nothing
            grVwMain.Columns.Clear()
            Dim dtAssignCustodian As New DataTable
            Dim strsql As String = ""

            ' Every branch builds the SQL with the same call. They differ only in the optionValue
            ' they record. The Else branch leaves optionValue as the previous selection set it.
            If cbokraoption.Text = OptionHEXPO Then
                strsql = _clsieLDC.setcbokraoption(CmbDataimport, cbokraoption.Text, servicename)
                optionValue = gconHEXPO
            ElseIf cbokraoption.Text = OptionHEXPOI Then
                strsql = _clsieLDC.setcbokraoption(CmbDataimport, cbokraoption.Text, servicename)
                optionValue = OptionHEXPOI1
            ElseIf cbokraoption.Text = OptionHEXPOI2 Then
                strsql = _clsieLDC.setcbokraoption(CmbDataimport, cbokraoption.Text, servicename)
                optionValue = OptionHEXPOI3
            ElseIf cbokraoption.Text = OptionHEXPOI5 Or cbokraoption.Text.Trim = OptionHEXPOE Or cbokraoption.Text.Trim = OptionHEXPOE1 Or cbokraoption.Text.Trim = OptionHEXPOE2 Or cbokraoption.Text.Trim = OptionHEXPO1 Then
                strsql = _clsieLDC.setcbokraoption(CmbDataimport, cbokraoption.Text, servicename)
                optionValue = OptionHEXPOI4
            ElseIf cbokraoption.Text = OptionHEXPOI6 Then
                strsql = _clsieLDC.setcbokraoption(CmbDataimport, cbokraoption.Text, servicename)
                optionValue = OptionHEXPOI4
            ElseIf cbokraoption.Text = OptionHEXPOI7 Then
                strsql = _clsieLDC.setcbokraoption(CmbDataimport, cbokraoption.Text, servicename)
                optionValue = OptionHEXPOI4
            Else
                strsql = _clsieLDC.setcbokraoption(CmbDataimport, cbokraoption.Text, servicename)
            End If
            dtAssignCustodian = New DataTable
            dtAssignCustodian = SQLQuery(strsql, servicename)
            grConMain.DataSource = dtAssignCustodian.DefaultView
            dtAssignCustodian.Dispose()
        Catch ex As Exception
            logError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs import query 45 and returns a DataSet holding its one result table.
    ''' </summary>
    Private Function getoption1() As DataSet
        Dim strsql As String = String.Empty
        Dim TemDataSet As New DataSet
        Dim tempDt As New DataTable
        strsql = _clsieLDC.setImportgriddata(CmbDataimport, 45)
        ' For ServDirector1, a random number from Rnd is kept in verifiedBy and joined to the SQL
        ' with AND1. Rnd gives a Single from 0 up to but not including 1. The SQL is logged before
        ' and after encryption with SqlEncKey1, and the encrypted text is what gets run.
        If servicename = ServDirector1 Then
            verifiedBy = CStr(Rnd())
            strsql = strsql + AND1 + verifiedBy
            Logger.WriteLog(LogCategory.TraceInfo, LogSqlPrefix1 + strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, SqlEncKey1)
            Logger.WriteLog(LogCategory.TraceInfo, LogSqlPrefix2 + strsql)
        End If
        tempDt = SQLQuery(strsql, servicename)
        TemDataSet.Tables.Add(tempDt)
        Return TemDataSet
    End Function

    ''' <summary>
    ''' Picks import query 1 or 2 by option, with _verifiedby as its argument. If neither option
    ''' matches, strsql stays String.Empty and is still sent to SQLQuery.
    ''' </summary>
    Private Function getoption2(ByVal p_getoption As String, ByVal _verifiedby As String) As DataSet
        Dim strsql As String = String.Empty
        Dim TemDataSet As New DataSet
        Dim tempDt As New DataTable
        Select Case p_getoption
            Case OptionHEXPOI2
                strsql = _clsieLDC.getImportgriddata(CmbDataimport, 1, _verifiedby, servicename)
            Case OptionHEXPOI22
                strsql = _clsieLDC.getImportgriddata(CmbDataimport, 2, _verifiedby, servicename)
        End Select
        tempDt = SQLQuery(strsql, servicename)
        TemDataSet.Tables.Add(tempDt)
        Return TemDataSet
    End Function

    ''' <summary>
    ''' Adds a new tab whose caption is the table's TableName, holding a docked grid bound to dt.
    ''' The page joins the tab control first, then the grid joins the page, and binding comes last.
    ''' Any failure is logged rather than thrown.
    ''' </summary>
    Private Sub AddGridView(ByVal gridindex As Integer, ByVal tabName As String, ByVal gridname As String, ByVal viewname As String, ByVal dt As DataTable)
        Try
            Dim xtrapage As New DevExpress.XtraTab.XtraTabPage
            Dim gr As New DevExpress.XtraGrid.GridControl
            Dim gv As New DevExpress.XtraGrid.Views.Grid.GridView
            xtrapage.Name = tabName
            gr.Name = gridname
            gr.Dock = DockStyle.Fill
            gv.Name = viewname
            gr.MainView = gv
            xtrapage.Text = dt.TableName
            GridSetting(gv)
            gv.OptionsView.ColumnAutoWidth = False
            XtraTabControl1.TabPages.Add(xtrapage)
            xtrapage.Controls.Add(gr)
            gr.DataSource = dt
        Catch ex As Exception
            logError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Views over 60000 rows are written straight from the view to a file the user picks. Smaller
    ''' views are first copied into a DataTable and passed to the shared export routine.
    ''' </summary>
    Private Sub ExportData()
        If grVwMain.RowCount > 60000 Then
            Dim filename As String = SavetoExcel(_getoption)
            ' An empty name means the dialog was cancelled, so nothing is exported.
            If filename = "" Then Exit Sub
            Dim flg As Boolean = ExportExcel(grVwMain, filename, "All")
            If flg Then
                XtraMessageBox.Show(Me, "Data Exported Successfully", "Success - " & Text, MessageBoxButtons.OK)
            Else
                XtraMessageBox.Show(Me, "Data Export Failed", "Error - " & Text, MessageBoxButtons.OK)
            End If
        Else
            Dim dtOCCPeriod As DataTable = GridDataTable(grVwMain)
            PrepareGridAndExport(dtOCCPeriod, Me, True, Nothing, Nothing, False, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Asks for an .xlsx path and returns it, or "" when the dialog is not confirmed with OK.
    ''' </summary>
    Private Function SavetoExcel(ByVal _title As String) As String
        Dim savedia As New SaveFileDialog
        savedia.Filter = "Excel file (.xlsx)|*.xlsx"
        savedia.FileName = "*.xlsx"
        If savedia.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return savedia.FileName
        Else
            Return ""
        End If
    End Function
End Class

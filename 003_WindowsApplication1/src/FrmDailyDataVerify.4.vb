' Shows the rows of one query in two vertical grids, split by the Site column into values "1" and
' "2" and each ordered by Seniority. When the focused record changes in either grid, the matching
' employee is scrolled into view through GetVGrid. SearchData raises bIsInSearch while it rebinds
' the grids so that this sync stays quiet. The grid the user last entered becomes CurrentGridCtrl,
' which best fit and printing act on. InitializeForm must run before export or printing, because
' it creates rptHelper. Option Compare Text makes "=" string comparisons in this file, such as the
' Site filters, ignore case.
Option Compare Text

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSplashScreen
Imports WindowsApplication1.ReportHelper
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraReports.UI
Imports CCMService.Common
Imports WindowsApplication1.SettingsPath

Partial Public Class FrmDailyDataVerify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Built in InitializeForm around VgrConDataVerify1, cboStyleFormats and CboExport; export and
    ''' print styling go through it.
    ''' </summary>
    Private rptHelper As ReportHelper
    Dim RptSettingHelper As FrmDailydataverify_Helper
    Private CCMToolTipCtrl1 As CCMToolTipCtrl
    ''' <summary>
    ''' Holds the full result of the last SearchData query, before it is split by site.
    ''' </summary>
    Dim Dt As DataTable
    ''' <summary>
    ''' True only while SearchData rebinds the grids; the focused-record handler returns early while
    ''' it is set.
    ''' </summary>
    Private bIsInSearch As Boolean
    Public Property CurrentGridCtrl As VGridControl

    Private Sub InitializeForm()
        rptHelper = New ReportHelper(VgrConDataVerify1, cboStyleFormats, Nothing, CboExport, GridOperation.GridType.VGridControl)
        RptSettingHelper = New FrmDailydataverify_Helper(Me)
        CCMToolTipCtrl1 = New CCMToolTipCtrl
        ' Index 2 is cast to a LayoutViewStyle by cboViewmode_SelectedIndexChanged, so both grids
        ' start in that layout.
        cboViewmode.SelectedIndex = 2
    End Sub

    Private Sub CurrentGridCtrl_IndexChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraVerticalGrid.Events.IndexChangedEventArgs) Handles VgrConDataVerify1.FocusedRecordChanged, VgrConDataVerify2.FocusedRecordChanged
        If MyBase.IsInitializing Then Return
        If bIsInSearch Then Return
        SyncFocusedEmployee(sender, e)
    End Sub
    Private Sub SyncFocusedEmployee(ByVal sender As System.Object, ByVal e As DevExpress.XtraVerticalGrid.Events.IndexChangedEventArgs)
        ' Reads column 0 of the newly focused row of the grid that raised the event as the
        ' employee number.
        Dim EmpNo As Object = TryCast(sender.DataSource, DataTable).Rows(e.NewIndex).Item(0)
        ' Matches on column 4 of the grid from GetVGrid, after trimming both sides. String.Equals
        ' is ordinal and case-sensitive despite Option Compare Text, so " 1001" matches "1001 "
        ' but "a1" does not match "A1".
        Dim EmpFilter As IEnumerable(Of Object) = From RowEmp In
                                                                      (TryCast(GetVGrid(sender).DataSource, DataTable)).Rows
                                                                Where String.Equals(Trim(RowEmp.Item(4).ToString), Trim(EmpNo))
        Dim DrEmployee = EmpFilter.Select(Function(x1) x1).FirstOrDefault()
        ' With no matching employee, the other view is left where it is.
        If DrEmployee Is Nothing Then Return
        Dim positions As Integer = (TryCast(GetVGrid(sender).DataSource, DataTable)).Rows.IndexOf(DrEmployee)
        ' Scrolls by the row's index in the DataTable; for example, a match at row 3 makes record
        ' 3 the leftmost visible one.
        GetVGrid(sender).LeftVisibleRecord = positions
    End Sub
    Private Sub cboViewmode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboViewmode.SelectedIndexChanged

        ' Clearing the combo gives index -1, which is not a valid layout, so nothing changes.
        If cboViewmode.SelectedIndex < 0 Then Return
        Me.VgrConDataVerify1.LayoutStyle = CType(cboViewmode.SelectedIndex, LayoutViewStyle)
        Me.VgrConDataVerify1.BestFit()
        Me.VgrConDataVerify2.LayoutStyle = CType(cboViewmode.SelectedIndex, LayoutViewStyle)
        Me.VgrConDataVerify2.BestFit()
    End Sub
    Private Sub VGrid_CustomDrawRowValueCell(ByVal sender As System.Object, ByVal e As DevExpress.XtraVerticalGrid.Events.CustomDrawRowValueCellEventArgs) _
        Handles VgrConDataVerify1.CustomDrawRowValueCell, VgrConDataVerify2.CustomDrawRowValueCell
        GridColorSetting(sender, e)

        GridAlternativeRowColorSetting(e)

        ' Handled stops the grid's default painting, so the two color helpers above decide how the
        ' cell looks.
        e.Handled = True
    End Sub
    Private Sub VgrContDataVerify_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
          VgrConDataVerify1.MouseDown, VgrConDataVerify2.MouseDown
        ' Only a right-button press opens the grid preferences.
        If Not e.Button.Equals(Windows.Forms.MouseButtons.Right) Then Return
        ShowGridPreference(sender, e)
    End Sub
    Private Sub VGrid_GotFocus(sender As Object, e As EventArgs) Handles VgrConDataVerify1.Enter,
        VgrConDataVerify2.Enter
        ' Records which of the two grids was entered last; printing and best fit use this grid.
        CurrentGridCtrl = (DirectCast(sender, VGridControl))
    End Sub
#Region "EventControl"
    Private Sub XtraCodeCombo_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        dtxtDatefrom.KeyDown, dtxtDateTo.KeyDown
        If Not e.KeyCode.Equals(Windows.Forms.Keys.Escape) Then Return
        ' Escape sets both date edits to year 1, the earliest DateTime, which clears the date
        ' range.
        dtxtDatefrom.DateTime = New DateTime(1, 1, 1)
        dtxtDateTo.DateTime = New DateTime(1, 1, 1)
    End Sub
    Private Sub CustomLocationDetails_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles _
        chkcboOwnCode.ButtonClick
        GetLocationDetails()
    End Sub

    Private Sub chk_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
        chkcboOwnCode.MouseWheel
        GetLocationDetails()
    End Sub
    Private Sub chkcboOwnCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        chkcboOwnCode.KeyDown
        ' Only the Up and Down keys load the list; other keys are ignored.
        If Not e.KeyCode = Windows.Forms.Keys.Up AndAlso Not e.KeyCode = Windows.Forms.Keys.Down Then Return
        GetLocationDetails()
    End Sub
    Private Sub mnuExport_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles _
        mnuExport.ItemClick
        ExportData()
    End Sub

    Private Sub mnuPrint_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles _
        mnuPrint.ItemClick
        PrintData()
    End Sub
    Private Sub mnuBestFit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles _
        mnuBestFit.ItemClick
        If CurrentGridCtrl Is Nothing Then Return
        CurrentGridCtrl.BestFit()
    End Sub
    Private Sub mnuExportAlldata_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles mnuExportAlldata.ItemClick
        ExportAllData()
    End Sub
#End Region

    Private Sub SearchData(ByVal strCode As String)
        ' Set before rebinding because assigning DataSource can fire FocusedRecordChanged while
        ' the tables are only half set.
        bIsInSearch = True
        Dim Dt1 As DataTable = Nothing
        Try
            Dt = DBOpr.GetGPData(strCode, CurrentDatabase)
            ' The Finally block still runs on this return, so the flag is always reset.
            If Dt Is Nothing Then Return
            Dim CurrentSites = From Rows In Dt
                               Where Rows.Item("Site") = "1"
                               Order By Rows.Item("Seniority")
                               Select Rows
            ' Count runs the query; when a site has no rows, that grid keeps its previous data
            ' source.
            If CurrentSites.Count <> 0 Then
                Dt1 = CurrentSites.CopyToDataTable
                VgrConDataVerify1.DataSource = Dt1
                Me.VgrConDataVerify1.BestFit()
            End If

            Dim OtherSites = From Rows In Dt
                             Where Rows.Item("Site") = "2"
                             Order By Rows.Item("Seniority")
                             Select Rows
            If OtherSites.Count <> 0 Then
                Dt1 = OtherSites.CopyToDataTable
                VgrConDataVerify2.DataSource = Dt1
                Me.VgrConDataVerify2.BestFit()
            End If
        Catch Ex As Exception
            DBOpr.ManageDBExceptions(Ex, Me)
        Finally
            If Not Dt1 Is Nothing Then Dt1.Dispose()
            Dt1 = Nothing
            bIsInSearch = False
        End Try
    End Sub

    Private Sub InitializeData()
        SplashScreenManager.ShowForm(Me, GetType(WaitForm), True, True, False)
        Try
            ' Each step returns False to stop the load; the Finally block closes the wait form on
            ' every path.
            If Not ValidateFields() Then Return
            If Not GetAllEmployeeDataVerify() Then Return
        Catch Ex As Exception
            ManageDBExceptions(Ex, Me)
        Finally
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub
    Private Sub ExportData()
        ' The export runs only when ValidateField approves the "ExportToExcel" action.
        If Not ValidateField("ExportToExcel", Nothing) Then Return
        rptHelper.ExportFile(False, Nothing, Nothing, Nothing, Nothing, "LD_Daily_data")
    End Sub
    Private Sub PrintData()
        ' Printing needs a grid the user has entered that already holds data.
        If CurrentGridCtrl Is Nothing OrElse CurrentGridCtrl.DataSource Is Nothing Then Return
        GetSettings()
        Dim strReportHeader As String = ""
        Dim Report As New ReportLdDailyDataVerify()
        With Report
            .ntxtReportRepNo.Text = 495
            .ntxtPageRepNo.Text = 495
            .ctxtReportCompanyName.Text = DBOpr.CompanyName
            .ctxtPageCompanyName.Text = DBOpr.CompanyName
            ' Joins the three address lines with ", ", for example "A, B, C"; the same is done for
            ' city and pin code.
            .ctxtAddress123.Text = Address01.Trim & ", " & Address02.Trim & ", " & Address03.Trim
            .ctxtCityPinCode.Text = City.Trim & ", " & PinCode.Trim
            .ctxtState.Text = State.Trim

            ' The report binds to the same data source as the grid entered last, so that grid's
            ' site is the one printed.
            .VGrConDailyData.DataSource = CurrentGridCtrl.DataSource

            rptHelper.GridOperation.GridApperance.ApplyStyle(cboStyleFormats.Text, .VGrConDailyData)

            ' The header markup is bold at size 11 with empty text.
            strReportHeader = "<b>" & "<size=11>" & "" & "</size>"
            .ctxtReportHeader.Text = strReportHeader
            .ctxtPageHeader.Text = strReportHeader
            .ShowPreviewDialog()

        End With
    End Sub
    Private Sub GetLocationDetails()
        ' Once the check combo has a data source, later clicks, wheel moves and arrow keys do not
        ' query again.
        If Not chkcboOwnCode.Properties.DataSource Is Nothing Then Return
        ' The popup is closed during the load and reopened after the list is filled, so it shows
        ' the new items.
        chkcboOwnCode.ClosePopup()
        SplashScreenManager.ShowForm(Me, GetType(WaitForm), True, True, False)
        SplashScreenManager.Default.SetWaitFormDescription("Loading...")
        Try
            Dim Query As String = RptSettingHelper.GetAllEmployeeDataVerify_Query
            ' Only for the ROOT database, a random Single from Rnd, between 0 and 1, is appended,
            ' and the query is encrypted before it is sent; both forms are logged.
            If CurrentDatabase = "ROOT" Then
                Timestar = Rnd()
                Query = Query & "and (" & Timestar
                Logger.WriteLog(LogCategory.Information, "query " & Query)
                Query = CommonCryptoEngine.EncryptSql(Query, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Information, "query " & Query)
            End If

            Dim DTable As DataTable = DBOpr.GetGPData(Query, CurrentDatabase)
            ' Fills the combo from DTable using column 0 and column 1.
            AutoGridLookUpEdit1SetLocationString(chkcboOwnCode, DTable, 0, 1)
            chkcboOwnCode.ShowPopup()
        Catch ex As Exception
            ManageDBExceptions(ex, Me)
        Finally
            SplashScreenManager.CloseForm()
        End Try
    End Sub

    Private Sub SetDefaultValues()
        ' Both ends of the date range default to today.
        dtxtDatefrom.EditValue = DateAndTime.Today.Date
        dtxtDateTo.EditValue = DateAndTime.Today.Date
    End Sub

End Class

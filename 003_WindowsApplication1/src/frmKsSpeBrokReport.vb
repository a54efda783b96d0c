' Builds a per-client special brokerage report. The toolbar's Refresh runs GetDataDt, which loads
' one row per client into MyDtTable and collects it with nine more query results into the shared
' DataSet ds, then shows the grid. Print then runs PrintPreview, which expects that refresh to
' have run: it reads MyDtTable and ds to build one RptKsSpecialBrokDet per client, exports each as
' a PDF (or previews it through PrintReport) in parallel batches, and writes a CSV index that
' points at every PDF. The firm lookup fills itself when its handle is created, and its FirmCode
' value feeds every report query. Option Compare Text makes the string comparisons here
' case-insensitive, so the "_ADMN" checks also match other casings.
Option Compare Text

Imports TORVEDOR
Imports System.Math
Imports System.IO
Imports System.Threading.Tasks
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports CCMService.Common

Public Class frmKsSpeBrokReport
    ''' <summary>
    ''' Set to True only in CloseTheForm, after the user confirms closing.
    ''' </summary>
    Private FormIsClosing As Boolean
    Private GrVwMainConfig As String = String.Empty
    ''' <summary>
    ''' Chooses between on-screen preview and PDF export for each client task; every task sets it
    ''' back to False when it finishes, so a True value lasts only until the first task of an export
    ''' completes.
    ''' </summary>
    Private m_PrintAll As Boolean = False

    ''' <summary>
    ''' Builds the SQL text for the detail and group queries that GetDataDt runs.
    ''' </summary>
    Dim clsClientReports As New TORVEDOR.clsClientReports
    ''' <summary>
    ''' Client-level result of query mode 0. It is bound to the grid, and PrintPreview reads its
    ''' ClientCode, ClientName, Email1, Mobile Phone, CTC, BRenew and Risk columns.
    ''' </summary>
    Dim MyDtTable As Data.DataTable = Nothing

    ''' <summary>
    ''' Replaced on every refresh and passed whole to each report instance, so the report depends on
    ''' the table positions set in GetDataDt.
    ''' </summary>
    Public ds As New DataSet

    ''' <summary>
    ''' Loads the firm list into the lookup on first creation; the DataSource check stops later
    ''' handle re-creations from querying again or adding duplicate columns.
    ''' </summary>
    Private Sub leFirm_HandleCreated(sender As Object, e As EventArgs) Handles leFirm.HandleCreated
        Try
            leFirm.Visible = True

            Dim strl_sSql As String = ""

            Dim strErrorMsg As String = ""

            With leFirm
                If .Properties.DataSource Is Nothing Then
                    strl_sSql &= "   SELECT Tblfirm.vcFirm_code  as FirmCode, Tblfirm.Vcfirm_name P_CodeName  from TblFirm "
                    strl_sSql &= ""

                    ' For the "_ADMN" user only, a random SQL comment is appended and the
                    ' statement is encrypted before it goes to GetDataTable; other users send
                    ' plain SQL.
                    If strCurrentUserID = "_ADMN" Then
                        strRandomNo = CStr(Rnd())
                        strl_sSql = strl_sSql & " --" & strRandomNo
                        Logger.WriteLog(LogCategory.General, "strSql - " & strl_sSql)
                        strl_sSql = CommonCryptoEngine.EncryptSql(strl_sSql, "YOUR_SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.General, "encrypted strSql - " & strl_sSql)
                    End If
                    .Properties.DataSource = Common.GetDataTable(strl_sSql, gDBUser, gDBPassword, gDBSources(0), strErrorMsg, strCurrentUserID).DefaultView
                    .Properties.ShowPopupShadow = False
                    ' Users see P_CodeName, while EditValue returns the hidden FirmCode that the
                    ' report queries use.
                    Dim iCol As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("P_CodeName", 20, "Broker Code"))

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FirmCode", 10, "Firm Code"))

                    .Properties.DisplayMember = "P_CodeName"
                    .Properties.ValueMember = "FirmCode"
                    .Properties.Columns("FirmCode").Visible = False
                End If
            End With
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs ten queries for the chosen firm, date range and optional client, and gathers them into
    ''' a new ds. If no firm is chosen, EditValue.ToString raises an exception that the Catch passes
    ''' to HandleException.
    ''' </summary>
    Private Sub GetDataDt(ByVal iMode As Object)
        Try
            Dim strl_sSql As String = ""
            Dim strErrorMsg As String = ""
            MyDtTable = Nothing
            Dim MyDtTable1 As Data.DataTable = Nothing
            Dim MyDtTable2 As Data.DataTable = Nothing
            Dim MyDtTable3 As Data.DataTable = Nothing
            Dim MyDtTable4 As Data.DataTable = Nothing
            Dim MyDtTable5 As Data.DataTable = Nothing
            Dim MyDtTable6 As Data.DataTable = Nothing
            Dim MyDtTable7 As Data.DataTable = Nothing
            Dim MyDtTable8 As Data.DataTable = Nothing
            Dim strClientCode As String = ""

            Dim MyDtTable11 As Data.DataTable = Nothing
            Dim MyDtTable12 As Data.DataTable = Nothing
            Dim MyDtTable13 As Data.DataTable = Nothing

            ' An empty client box leaves strClientCode as an empty string, which goes to every
            ' query as the client argument.
            If ctxtClientCode.Text.Trim <> "" Then
                strClientCode = ctxtClientCode.Text
            End If

            ds = New DataSet
            ' The mode argument (0 to 6 here, 0 to 2 for the group queries) picks which SQL
            ' getKsSpecialBrokDetails returns; all other arguments stay the same across calls.
            strl_sSql = clsClientReports.getKsSpecialBrokDetails(gDBType, 0, leFirm.EditValue.ToString.Trim, 1, DtpFromDate.Text, DtpToDate.Text, "", strClientCode, "", strCurrentUserID)
            WaitForm.Instance("loading") = True
            MyDtTable = Common.GetDataTable(strl_sSql, gDBUser, gDBPassword, gDBSources(0), strErrorMsg, strCurrentUserID)


            strl_sSql = ""

            strl_sSql = clsClientReports.getKsSpecialBrokDetails(gDBType, 1, leFirm.EditValue.ToString.Trim, 1, DtpFromDate.Text, DtpToDate.Text, "", strClientCode, "", strCurrentUserID)
            MyDtTable1 = Common.GetDataTable(strl_sSql, gDBUser, gDBPassword, gDBSources(0), strErrorMsg, strCurrentUserID)

            strl_sSql = ""

            strl_sSql = clsClientReports.getKsSpecialBrokDetails(gDBType, 2, leFirm.EditValue.ToString.Trim, 1, DtpFromDate.Text, DtpToDate.Text, "", strClientCode, "", strCurrentUserID)
            MyDtTable2 = Common.GetDataTable(strl_sSql, gDBUser, gDBPassword, gDBSources(0), strErrorMsg, strCurrentUserID)

            strl_sSql = ""

            strl_sSql = clsClientReports.getKsSpecialBrokDetails(gDBType, 3, leFirm.EditValue.ToString.Trim, 1, DtpFromDate.Text, DtpToDate.Text, "", strClientCode, "", strCurrentUserID)
            MyDtTable5 = Common.GetDataTable(strl_sSql, gDBUser, gDBPassword, gDBSources(0), strErrorMsg, strCurrentUserID)

            strl_sSql = ""

            strl_sSql = clsClientReports.getKsSpecialBrokDetails(gDBType, 4, leFirm.EditValue.ToString.Trim, 1, DtpFromDate.Text, DtpToDate.Text, "", strClientCode, "", strCurrentUserID)
            MyDtTable6 = Common.GetDataTable(strl_sSql, gDBUser, gDBPassword, gDBSources(0), strErrorMsg, strCurrentUserID)

            strl_sSql = ""

            strl_sSql = clsClientReports.getKsSpecialBrokDetails(gDBType, 5, leFirm.EditValue.ToString.Trim, 1, DtpFromDate.Text, DtpToDate.Text, "", strClientCode, "", strCurrentUserID)
            MyDtTable7 = Common.GetDataTable(strl_sSql, gDBUser, gDBPassword, gDBSources(0), strErrorMsg, strCurrentUserID)

            strl_sSql = ""

            strl_sSql = clsClientReports.getKsSpecialBrokDetails(gDBType, 6, leFirm.EditValue.ToString.Trim, 1, DtpFromDate.Text, DtpToDate.Text, "", strClientCode, "", strCurrentUserID)
            MyDtTable8 = Common.GetDataTable(strl_sSql, gDBUser, gDBPassword, gDBSources(0), strErrorMsg, strCurrentUserID)

            strl_sSql = ""

            strl_sSql = clsClientReports.getKsSpecialBrokgroupDetails(gDBType, 0, leFirm.EditValue.ToString.Trim, 1, DtpFromDate.Text, DtpToDate.Text, "", strClientCode, "", strCurrentUserID)
            MyDtTable11 = Common.GetDataTable(strl_sSql, gDBUser, gDBPassword, gDBSources(0), strErrorMsg, strCurrentUserID)

            strl_sSql = ""

            strl_sSql = clsClientReports.getKsSpecialBrokgroupDetails(gDBType, 1, leFirm.EditValue.ToString.Trim, 1, DtpFromDate.Text, DtpToDate.Text, "", strClientCode, "", strCurrentUserID)
            MyDtTable12 = Common.GetDataTable(strl_sSql, gDBUser, gDBPassword, gDBSources(0), strErrorMsg, strCurrentUserID)

            strl_sSql = ""

            strl_sSql = clsClientReports.getKsSpecialBrokgroupDetails(gDBType, 2, leFirm.EditValue.ToString.Trim, 1, DtpFromDate.Text, DtpToDate.Text, "", strClientCode, "", strCurrentUserID)
            MyDtTable13 = Common.GetDataTable(strl_sSql, gDBUser, gDBPassword, gDBSources(0), strErrorMsg, strCurrentUserID)

            ' Table 0 is added before the check below, so an early return leaves ds holding only
            ' this table and the grid keeping its previous binding.
            ds.Tables.Add(MyDtTable)

            ' Only the mode-1 result is tested; a Nothing here closes the wait form and stops
            ' before the grid is rebound.
            If MyDtTable1 Is Nothing Then
                WaitForm.Instance("loading") = False
                ShowMessageBox("Please Ensure Data Table is not empty... ", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Return
            End If

            ' The add order fixes the table indexes the report sees: detail modes 1, 2, 3, 4, 5, 6
            ' take indexes 1 to 6, then group modes 1, 2 and 0 take indexes 7, 8 and 9. Reordering
            ' these lines shifts those indexes.
            ds.Tables.Add(MyDtTable1)
            ds.Tables.Add(MyDtTable2)
            ds.Tables.Add(MyDtTable5)
            ds.Tables.Add(MyDtTable6)
            ds.Tables.Add(MyDtTable7)
            ds.Tables.Add(MyDtTable8)
            ds.Tables.Add(MyDtTable12)
            ds.Tables.Add(MyDtTable13)
            ds.Tables.Add(MyDtTable11)


            GrConMain.DataSource = MyDtTable

            ' Hides every column, then shows only the first three of the bound table.
            For i As Integer = 0 To GrVwMain.Columns.Count - 1
                GrVwMain.Columns(i).Visible = False
            Next

            For i As Integer = 0 To 2
                GrVwMain.Columns(i).Visible = True
            Next

            WaitForm.Instance("loading") = False

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the chosen path, or an empty string when the dialog is cancelled.
    ''' </summary>
    Private Function SelectFilePath(ByVal filename As String) As String
        Dim dlg As New SaveFileDialog
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Return dlg.FileName
        Else
            Return ""

        End If

    End Function
    ''' <summary>
    ''' Exports one PDF per client into the folder of the chosen CSV path, then writes one CSV line
    ''' per client that points at that PDF. A cancelled dialog or a blank name returns before any
    ''' file is touched.
    ''' </summary>
    Private Sub PrintPreview()
        Dim sw As StreamWriter = Nothing

        Try
            Dim SelectedFirmCode As String = ""
            Dim strFirmName As String = ""
            Dim strExtraInfo As String = ""
            Dim newString As String = String.Empty
            Dim strCurrDate As String = String.Empty
            Dim FilePath As String
            Dim Fin_Path As String

            ' Default file name carries a yyyyMMddHHmmss stamp, so repeated exports suggest
            ' different names.
            strCurrDate = "Ks_Special_Brokerage_" & Now.ToString("yyyyMMddHHmmss") & ".csv"

            Fin_Path = ""
            ' Uses the shared dialog on the menu form, so its title, folder and file name are
            ' reset here on every call.
            With My.Forms.frmMenu
                .Cmdlg.Title = "Select File Path"
                .Cmdlg.InitialDirectory = Application.StartupPath
                .Cmdlg.FileName = strCurrDate
                .Cmdlg.CheckFileExists = False
                .Cmdlg.CheckPathExists = True
                Dim res As System.Windows.Forms.DialogResult = .Cmdlg.ShowDialog()
                If res <> System.Windows.Forms.DialogResult.OK Then Return

            End With

            If My.Forms.frmMenu.Cmdlg.FileName = "" Then
                Return
            Else
                Fin_Path = My.Forms.frmMenu.Cmdlg.FileName
            End If

            ' Deleting first means the append-mode writer below always starts from an empty file.
            If File.Exists(Fin_Path) Then
                File.Delete(Fin_Path)
            End If

            sw = New StreamWriter(Fin_Path, True)

            ' The folder is found by cutting the length of the chosen file name off the chosen
            ' path, which leaves the real directory with its trailing separator.
            FilePath = Mid(Fin_Path, 1, Len(Fin_Path) - Len(Path.GetFileName(Fin_Path)))

            WaitForm.Instance("loading") = True
            WaitForm.Instance.SetLoadingMsg = "Report is generating.."

            ' The gate is the grid's row count, while the loops below walk MyDtTable; both come
            ' from the same refresh.
            If GrVwMain.RowCount > 0 Then
                SelectedFirmCode = leFirm.EditValue.ToString.Trim

                ' The from-date and to-date texts go into the report's third and fourth
                ' constructor arguments.
                strFirmName = DtpFromDate.Text.ToString.Trim
                strExtraInfo = DtpToDate.Text.ToString.Trim

                Dim size As Integer = 0

                ' Integer assignment rounds the quotient to the nearest even number on a tie, so
                ' 25 rows give 2.5 then 2, 15 rows give 2, and 4 rows give 0, which becomes 1.
                size = MyDtTable.Rows.Count / 10
                If size = 0 Then size = 1

                Dim totalRows As Integer = MyDtTable.Rows.Count - 1
                Dim start As Integer = 0
                Dim iterator As Integer = size
                ' Walks the rows in batches of size. With 25 rows and size 2, starts run 0, 2, ...
                ' 24, and the last batch is clipped to 1 row, so Take never asks for more than is
                ' left and CopyToDataTable never gets an empty sequence.
                For start = 0 To totalRows Step iterator
                    Dim dtPart As New DataTable
                    Dim takesize As Integer = size
                    If start + size > MyDtTable.Rows.Count Then
                        takesize = MyDtTable.Rows.Count - start
                    End If

                    dtPart = MyDtTable.AsEnumerable().Skip(start).Take(takesize).CopyToDataTable

                    Dim arrThreads As New List(Of Task)

                    For i As Integer = 0 To (dtPart.Rows.Count - 1)
                        ' The row index goes in as the task's state argument rather than being
                        ' captured, so each task reads its own row of dtPart.
                        arrThreads.Add(Task.Factory.StartNew(Sub(numberInv)
                                                                 Dim j As Integer = CInt(numberInv)
                                                                 Dim strClient As String = ""
                                                                 Dim strClientName As String = ""

                                                                 strClient = dtPart.Rows(j)("ClientCode").ToString.Trim
                                                                 strClientName = dtPart.Rows(j)("ClientName").ToString.Trim

                                                                 ' Each task builds its own report object over the
                                                                 ' shared ds and the captured firm and date values.
                                                                 Dim rptFrmKsSpeBrokReport As New RptKsSpecialBrokDet(SelectedFirmCode, strFirmName, strExtraInfo, "KS Special Brokerage Report", strClient, ds, gDBUser, gDBPassword, gDBSources(0), strCurrentUserID)

                                                                 If m_PrintAll Then
                                                                     PrintReport(rptFrmKsSpeBrokReport, 1)
                                                                 End If
                                                                 If Not m_PrintAll Then
                                                                     ' The PDF name joins ClientName and ClientCode, so
                                                                     ' each client maps to its own file.
                                                                     ' The CSV row below builds the same path and must
                                                                     ' stay in step with this name.
                                                                     rptFrmKsSpeBrokReport.ExportToPdf(FilePath & strClientName & "_" & strClient & "_KS_Special_Brokerage.Pdf", rptFrmKsSpeBrokReport.ExportOptions.Pdf)
                                                                 End If

                                                                 m_PrintAll = False


                                                             End Sub, i))
                    Next

                    ' Each batch finishes before the next starts, so at most size reports are
                    ' generated at once. A failing task raises an AggregateException here, which
                    ' the Catch below logs.
                    Task.WaitAll(arrThreads.ToArray())

                Next

                ' Writes the CSV sequentially after all PDFs exist, one line per MyDtTable row and
                ' no header line.
                For iCount As Integer = 0 To MyDtTable.Rows.Count - 1

                    Dim strClient As String = ""
                    Dim strClientName As String = ""
                    Dim Email As String = ""
                    Dim contact As String = ""
                    Dim risk As String = ""
                    Dim remisiere As String = ""
                    Dim conductrene As String = ""

                    strClient = MyDtTable.Rows(iCount)("ClientCode").ToString.Trim
                    strClientName = MyDtTable.Rows(iCount)("ClientName").ToString.Trim

                    Email = MyDtTable.Rows(iCount)("Email1").ToString.Trim
                    contact = MyDtTable.Rows(iCount)("Mobile Phone").ToString.Trim
                    remisiere = MyDtTable.Rows(iCount)("CTC").ToString.Trim
                    conductrene = MyDtTable.Rows(iCount)("BRenew").ToString.Trim
                    risk = MyDtTable.Rows(iCount)("Risk").ToString.Trim

                    ' Ten quoted fields per line. The sixth rebuilds the PDF path from FilePath,
                    ' ClientName and ClientCode exactly as the export call does.
                    newString = """" & FirmCodeField & """,""" & TransDate & """,""" & strClientName & """,""" & risk & """,""" &
                        Now.ToString("dd MMM yyyy") & """,""" & FilePath & strClientName & "_" & strClient & "_KS_Special_Brokerage.Pdf"",""" &
                        contact & """,""" & remisiere & """,""" & conductrene & """,""" & Email & """"

                    sw.WriteLine(newString)

                Next

                ' Closes the writer before the success message, so the CSV is fully flushed when
                ' the user is told where it is.
                sw.Close()

                WaitForm.Instance("loading") = False

                ShowMessageBox("Report Successfully Generated at " & FilePath, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

            Else
                ' With no grid rows, the freshly created file is closed empty.
                sw.Close()
                WaitForm.Instance("loading") = False
            End If

        Catch ex As Exception
            ' Closes the writer on failure so the CSV file is not left open.
            If sw IsNot Nothing Then sw.Close()
            Logger.WriteLog(LogCategory.General, "From: " + ex.Message + ex.StackTrace)
            HandleException(ex, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' Takes the logo image from the first TblFirm row, uses it as the report's watermark, then
    ''' opens the report preview.
    ''' </summary>
    Private Sub PrintReport(ByVal rptReport As DevExpress.XtraReports.UI.XtraReport, ByVal iNumberOfCopies As Integer)
        Try
            Dim dt As DataTable = New DataTable()
            Dim selectQuery As String = ""
            Dim strErrorMsg As String = ""

            ' FileMode.Create creates LOGO.BMP or empties an existing one before the logo query
            ' runs.
            Dim filereader2 As New FileStream(gSAppPath + "LOGO.BMP", FileMode.Create, FileAccess.Write)

            filereader2.Close()

            selectQuery = ""
            selectQuery &= "   SELECT img_logo from TblFirm "

            ' Same admin-only comment and encryption step as the firm lookup query.
            If strCurrentUserID = "_ADMN" Then
                strRandomNo = CStr(Rnd())
                selectQuery = selectQuery & " --" & strRandomNo
                Logger.WriteLog(LogCategory.General, "strSql - " & selectQuery)
                selectQuery = CommonCryptoEngine.EncryptSql(selectQuery, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.General, "encrypted strSql - " & selectQuery)
            End If
            dt = Common.GetDataTable(selectQuery, gDBUser, gDBPassword, gDBSources(0), strErrorMsg, strCurrentUserID)

            ' Only the first row's img_logo is used; a missing row or a null value leaves the
            ' report without a watermark.
            If dt.Rows.Count > 0 Then
                If Not IsDBNull(dt.Rows(0)("img_logo")) Then
                    Dim imgData As Byte() = dt.Rows(0)("img_logo")
                    Dim filereader As New FileStream(gSAppPath + "LOGO.BMP", FileMode.OpenOrCreate, FileAccess.Write)
                    filereader.Write(imgData, 0, imgData.Length)
                    filereader.Close()

                    Dim strLogo As String = gSAppPath + "LOGO.BMP"
                    ' The watermark is built from the in-memory bytes, so the LOGO.BMP copy
                    ' written above can be deleted right after.
                    rptReport.Watermark.Image = System.Drawing.Image.FromStream(New MemoryStream(imgData))
                    If File.Exists(strLogo) Then
                        Kill(strLogo)
                    End If
                End If
            End If

            DevExpress.XtraReports.UI.XtraReportPreviewExtensions.ShowPreview(rptReport)
            rptReport = Nothing


        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checked disables both date pickers; unchecking re-enables them and resets both to today.
    ''' </summary>
    Private Sub chkEditEntireDt_CheckedChanged(sender As Object, e As EventArgs) Handles chkEditEntireDt.CheckedChanged
        If chkEditEntireDt.Checked = True Then
            DtpFromDate.Enabled = False
            DtpToDate.Enabled = False
        Else
            DtpFromDate.Enabled = True
            DtpToDate.Enabled = True
            DtpFromDate.DateTime = Now().Date
            DtpToDate.DateTime = Now().Date
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation. On Yes, it re-enables the menu entry for this report on frmMenu, then
    ''' disposes and closes the form.
    ''' </summary>
    Private Sub CloseTheForm()
        Try

            Dim answer As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to close this Window?", "Caption : " & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo)

            If answer = System.Windows.Forms.DialogResult.Yes Then
                FormIsClosing = True
                My.Forms.frmMenu.mnuspebrokletter.Enabled = True
                GC.Collect()

                GC.SuppressFinalize(Me)
                Me.Dispose(True)
                Me.Close()

            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the Refresh, Print and Close toolbar, sets both dates to today and starts with the
    ''' entire-date box checked, which disables the pickers.
    ''' </summary>
    Private Sub frmBroLett_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Dim oToolbar As New LDToolBar
            Dim alButtons As New ArrayList

            alButtons.Add("Refresh")
            alButtons.Add("Print")
            alButtons.Add("Close")

            oToolbar.LD_ToolBar(Me, BarManagerRptAll, Bar1, alButtons)

            DtpFromDate.DateTime = Now().Date
            DtpToDate.DateTime = Now().Date

            chkEditEntireDt.Checked = True

            GrVwMainConfig = "Com_Bool.Log:KS Special Brokerage- " + System.DateTime.Now.ToString
            Me.Top = 0
            Me.Left = 0
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's image index: 0 refreshes data, 1 exports, 2 closes. These
    ''' numbers must stay aligned with the toolbar button images.
    ''' </summary>
    Private Sub ToolBarClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerRptAll.ItemClick

        Select Case e.Item.ImageIndex
            Case 0
                GetDataDt(0)

            Case 1
                PrintPreview()

            Case 2
                CloseTheForm()
        End Select
    End Sub

End Class

' Lets a user pick a legal entity, load brokerage rows for a date range and an optional client
' code, and then export one PDF per client plus a tab-separated text file with one line per
' client. Toolbar image index 0 runs SellFutSum, which refills the fields dt and ds. Index 1 runs
' PrintReports, which reads the rows and tables those calls left, so loading must happen before
' exporting. PrintReports works through dt in batches and builds each client's report on its own
' task, waiting for every batch before starting the next. PrintClientDet loads a watermark from
' the database before showing a preview.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraGrid.Columns
Imports CCMService.Common

Public Class frmKsBrokReport

#Region "variable decs"

    ''' <summary>
    ''' Set to True only when the user confirms the close prompt in Closing.
    ''' </summary>
    Dim mblnSureTerminate As Boolean
    Dim mStrTitle As String = String.Empty
    Dim mBlnEntried As Boolean = False
    ''' <summary>
    ''' Builds the SQL text for the three queries that SellFutSum runs.
    ''' </summary>
    Dim objclsClientReports As New TORVEDOR.clsClientReports
    ''' <summary>
    ''' Replaced on each load, so an export only sees the most recent query results; every
    ''' per-client report receives the whole set.
    ''' </summary>
    Public ds As New DataSet
    ''' <summary>
    ''' Holds the rows of the first query; its row count and columns drive both the grid and the
    ''' export loop.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Lets only one task at a time run ExportToPdf while PrintReports runs tasks in parallel.
    ''' </summary>
    Private ReadOnly mPdfLock As New Object
#End Region


    Private Sub leFirm_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leFirm.HandleCreated
        Try
            leFirm.Visible = True
            Dim strSql As String = ""
            Dim strError As String = ""
            With leFirm
                ' Loads the lookup only when it has no data source yet, so a re-created handle
                ' does not add the columns a second time.
                If .Properties.DataSource Is Nothing Then
                    'sql and column name use for Changes 28-Feb-2022
                    strSql = strSql + " Select FIRM_CODE ||NVL(LE_CODE,'')||'-'||L_NAME LE_NAME,FIRM_CODE ||NVL(LE_CODE,'')  LE_CODE from ldccmmain.legalentitydetails order by LE_NAME"
                    strSql = strSql + " "
                    ' In production the query gets a semicolon and a random number appended, and
                    ' is then encrypted before FillData runs it; both the plain and the encrypted
                    ' text are logged.
                    If gReleaseMode = ReleaseMode.Production Then
                        gnRandom = Rnd()
                        strSql = strSql & ";" & gnRandom
                        Logger.WriteLog(LogCategory.Queries, "Query With Random Number:" & strSql)
                        strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "LDESENSQL")
                        Logger.WriteLog(LogCategory.Queries, "Query Encrypted:" & strSql)
                    End If
                    .Properties.DataSource = clsGeneralADO.FillData(strSql, gConAppConCCM, gConAppConCCMTrans, gConAppConArr(0), strError, gReleaseMode).DefaultView
                    .Properties.ShowPopupShadow = False
                    ' LE_NAME is the text the user sees, while LE_CODE is the value that EditValue
                    ' returns and that the report queries receive.
                    Dim liIndex As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LE_NAME", 20, "Firm"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LE_CODE", 10, "Firm Code"))
                    .Properties.DisplayMember = "LE_NAME"
                    .Properties.ValueMember = "LE_CODE"
                    .Properties.Columns.Item("LE_CODE").Visible = False
                End If
            End With
        Catch ex As Exception
            LDException.ExceptionMsg(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Runs three queries built from the same filters, differing only in the second argument (0, 1,
    ''' 2). The first result becomes dt and feeds the grid, and all results are stored in ds for the
    ''' reports.
    ''' </summary>
    Private Sub SellFutSum(ByVal objRptType As Object)
        Try
            Dim strSql As String = ""
            Dim strError As String = ""
            Dim dtablerpt As System.Data.DataTable = Nothing
            Dim dtablerpt1 As System.Data.DataTable = Nothing
            Dim dtablerpt2 As System.Data.DataTable = Nothing
            Dim strClientCode As String = ""

            ' A blank or all-space box sends an empty string, but a non-blank value is passed
            ' untrimmed.
            If ctxtClientCode.Text.Trim() <> "" Then
                strClientCode = ctxtClientCode.Text
            End If
            dt = Nothing
            ds = New DataSet
            ' If no firm is chosen, EditValue is Nothing and ToString throws, which lands in the
            ' Catch that hides the wait form. The date text is passed even when the entire-date
            ' box has disabled the pickers.
            strSql = objclsClientReports.getKsBrokDetails(gStrDbUser, 0, leFirm.EditValue.ToString.Trim(), 1, DtpFromDate.Text, DtpToDate.Text, "", strClientCode, "", gReleaseMode)
            WaitForm.Instance.IsSplashFormVisible = True
            dt = clsGeneralADO.FillData(strSql, gConAppConCCM, gConAppConCCMTrans, gConAppConArr(0), strError, gReleaseMode)      'single row returned
            strSql = ""
            strSql = objclsClientReports.getKsBrokDetails(gStrDbUser, 1, leFirm.EditValue.ToString.Trim(), 1, DtpFromDate.Text, DtpToDate.Text, "", strClientCode, "", gReleaseMode)
            dtablerpt = clsGeneralADO.FillData(strSql, gConAppConCCM, gConAppConCCMTrans, gConAppConArr(0), strError, gReleaseMode)
            strSql = ""
            strSql = objclsClientReports.getKsBrokDetails(gStrDbUser, 2, leFirm.EditValue.ToString.Trim(), 1, DtpFromDate.Text, DtpToDate.Text, "", strClientCode, "", gReleaseMode)
            dtablerpt1 = clsGeneralADO.FillData(strSql, gConAppConCCM, gConAppConCCMTrans, gConAppConArr(0), strError, gReleaseMode)
            ' Table order in ds is fixed: dt at index 0, the query 1 result at 1, and the query 2
            ' result at 2 only when it is not Nothing.
            ds.Tables.Add(dt)
            ds.Tables.Add(dtablerpt)
            If dtablerpt1 IsNot Nothing Then
                ds.Tables.Add(dtablerpt1)
            End If

            GrConMain.DataSource = dt
            ' Hides every column and then shows only the first three returned by the first query.
            For i As Integer = 0 To (GrVwMain.Columns.Count - 1)
                GrVwMain.Columns(i).Visible = False
            Next
            For j As Integer = 0 To 2
                GrVwMain.Columns(j).Visible = True
            Next
            WaitForm.Instance.IsSplashFormVisible = False
        Catch ex As Exception
            WaitForm.Instance.IsSplashFormVisible = False
            LDException.ExceptionMsg(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the chosen path, or an empty string when the dialog closes with anything other than
    ''' OK.
    ''' </summary>
    Private Function getFileName(ByVal strFilterName As String) As String
        Dim SaveFileDialog1 As New SaveFileDialog()
        If (SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Return SaveFileDialog1.FileName
        Else
            Return ""
        End If
    End Function

    Private Sub PrintReports()
        Dim textfile As StreamWriter = Nothing
        Try
            Dim strFirm As String = ""
            Dim strFDt As String = ""
            Dim strTDt As String = ""
            Dim strCFileName As String
            Dim strOrderDetails As String = String.Empty
            Dim strFileName As String = String.Empty
            Dim result As DialogResult
            Dim iIncrement As Integer
            Dim maxDailyreq As Integer
            Dim maxRowFetched As Integer

            'get the path of save location
            strFileName = "KsBrokReport_" & Now.ToString("ddMMyyyy") & ".txt"
            Dim strFilePath As String = String.Empty
            With frmMenu
                .Cmdlg.Title = "Save"
                .Cmdlg.InitialDirectory = Application.StartupPath()
                .Cmdlg.FileName = strFileName
                .Cmdlg.CheckFileExists = False
                .Cmdlg.CheckPathExists = True
                result = .Cmdlg.ShowDialog()
            End With
            If result <> DialogResult.OK OrElse frmMenu.Cmdlg.FileName = "" Then
                Exit Sub
            End If
            strFilePath = frmMenu.Cmdlg.FileName
            ' The writer opens in append mode, so deleting an existing file first makes each
            ' export start from an empty file.
            If File.Exists(strFilePath) Then File.Delete(strFilePath)
            textfile = New StreamWriter(strFilePath, True)
            strCFileName = Path.GetDirectoryName(strFilePath)
            ' Adds a trailing backslash so that appending a PAN and ".pdf" creates a file inside
            ' the chosen folder.
            If Not strCFileName.EndsWith("\") Then strCFileName = strCFileName & "\"
            WaitForm.Instance.IsSplashFormVisible = True
            WaitForm.Instance.SetLoadingMsg = "PLEASE WAIT EXPORTING THE ENTIRE TEXT FILE"
            If GrVwMain.RowCount > 0 Then
                strFirm = leFirm.EditValue.ToString.Trim()
                strFDt = CType(DtpFromDate.Text, String).ToString.Trim()
                strTDt = CType(DtpToDate.Text, String).ToString.Trim()

                iIncrement = 0
                ' The division gives a Double that is rounded into the Integer. For example, 25
                ' rows give 2.5, which rounds to 2, and 15 rows give 1.5, which rounds to 2. Fewer
                ' than 6 rows round to 0, which the next line raises to 1.
                iIncrement = dt.Rows.Count / 10
                If iIncrement = 0 Then iIncrement = 1
                maxDailyreq = dt.Rows.Count - 1
                maxRowFetched = iIncrement
                For iStart As Integer = 0 To maxDailyreq Step maxRowFetched
                    Dim dtablet As New System.Data.DataTable
                    Dim maxCount As Integer = iIncrement
                    ' Trims the last batch to what is left. With 25 rows and a batch size of 2,
                    ' the batch starting at 24 takes only 1 row.
                    If iStart + iIncrement > dt.Rows.Count Then maxCount = dt.Rows.Count - iStart
                    dtablet = dt.AsEnumerable.Skip(iStart).Take(maxCount).CopyToDataTable
                    Dim Tasks As New List(Of Task)
                    For i = 0 To dtablet.Rows.Count - 1
                        ' The row index goes in as the task's state argument, so each task reads
                        ' its own row instead of sharing the loop variable.
                        Tasks.Add(Task.Factory.StartNew(Sub(ai)
                                                            Dim iCnt As Integer = ai
                                                            Dim clnt As String = ""
                                                            Dim clntPan As String = ""
                                                            clnt = dtablet.Rows(iCnt)("CLIENT_CODE").ToString.Trim
                                                            clntPan = dtablet.Rows(iCnt)("CLIENT_PAN").ToString.Trim
                                                            ' Each report gets the firm, the date text, the
                                                            ' client code and the whole DataSet.
                                                            Dim obj As New RptKsBrokDet(strFirm, strFDt, strTDt, "", clnt, ds)
                                                            ' When the flag is True, the report goes to
                                                            ' PrintClientDet for a watermarked preview and is
                                                            ' not exported. Each task then clears the flag.
                                                            If mBlnEntried = True Then
                                                                PrintClientDet(obj, 1)
                                                            End If
                                                            If Me.mBlnEntried = False Then
                                                                SyncLock mPdfLock
                                                                    ' The PDF is named by CLIENT_PAN, so rows that share
                                                                    ' a PAN write to the same file.
                                                                    obj.ExportToPdf(strCFileName + clntPan + ".pdf", obj.ExportOptions.Pdf)
                                                                End SyncLock
                                                            End If
                                                            Me.mBlnEntried = False
                                                        End Sub, i))
                    Next
                    ' Every task in a batch must finish before the next batch is sliced.
                    Task.WaitAll(Tasks.ToArray)
                Next
                ' Runs only after all PDFs have been produced, and writes one line per row of dt
                ' in row order.
                For OrderDet = 0 To dt.Rows.Count - 1
                    Dim strClntCode As String = ""
                    Dim stript As String = ""
                    Dim stredid As String = ""
                    Dim strcond As String = ""
                    Dim strBrok As String = ""
                    Dim strAccNo As String = ""
                    Dim strEreg1 As String = ""
                    strClntCode = dt.Rows(OrderDet)("CLIENT_CODE").ToString.Trim
                    stript = dt.Rows(OrderDet)("CLIENT_PAN").ToString.Trim
                    stredid = dt.Rows(OrderDet)("CLIENT_NAME").ToString.Trim
                    strcond = dt.Rows(OrderDet)("L_NAME").ToString.Trim
                    strAccNo = dt.Rows(OrderDet)("NWKCL_ACCOU_NO").ToString.Trim
                    strEreg1 = dt.Rows(OrderDet)("BR_CODE").ToString.Trim
                    strBrok = dt.Rows(OrderDet)("CLIENT_BROK").ToString.Trim
                    ' The line starts with two spaces, then tab-separated values: user id, user
                    ' name, PAN, brokerage, the current time in general format, the folder path
                    ' followed by the PAN (with no extension), L_NAME, account number, BR_CODE and
                    ' client name.
                    strOrderDetails = "  " & gStrUserId & vbTab & gStrUserName & vbTab & stript & vbTab & strBrok & vbTab & Now.ToString("g") & vbTab & strCFileName & stript & vbTab & strcond & vbTab & strAccNo & vbTab & strEreg1 & vbTab & stredid
                    textfile.WriteLine(strOrderDetails)
                Next OrderDet
                textfile.Close()
                WaitForm.Instance.IsSplashFormVisible = False
                result = ShowMsgBox("Text file Exported Successfully under" & vbCrLf & strCFileName, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            End If
        Catch ex As Exception
            LDException.ExceptionMsg(ex, Nothing)
        Finally
            ' Also closes the writer when an exception skips the Close inside the Try block.
            If textfile IsNot Nothing Then textfile.Close()
        End Try
    End Sub
    Private Sub PrintClientDet(ByVal objrpt As DevExpress.XtraReports.UI.XtraReport, ByVal strrptname As Int32)
        Try
            Dim dtTable As New System.Data.DataTable
            Dim strSql As String = ""
            Dim strError As String = ""
            ' Creating the file first truncates it, so when the write below opens it with
            ' OpenOrCreate, which does not truncate, the file holds only the new bytes.
            Dim fs As FileStream = New FileStream(gLDAppPath + "\image.bmp", FileMode.Create, FileAccess.Write) ' Must define file access modes
            fs.Close()
            ''''''''''''''''''''''''''''''''''''''Print Watermark on reports
            strSql = ""
            strSql = strSql + "SELECT QTLSAL  FROM strategy.QTLSAL"
            If gReleaseMode = ReleaseMode.Production Then
                gnRandom = Rnd()
                strSql = strSql & ";" & gnRandom
                Logger.WriteLog(LogCategory.Queries, "Query With Random Number:" & strSql)
                strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "LDESENSQL")
                Logger.WriteLog(LogCategory.Queries, "Query Encrypted:" & strSql)
            End If
            ' Uses the QTLSAL column of the first row only. With no rows, or a DBNull value, the
            ' watermark is left as it is.
            dtTable = clsGeneralADO.FillData(strSql, gConAppConCCM, gConAppConCCMTrans, gConAppConArr(0), strError, gReleaseMode)
            If dtTable.Rows.Count > 0 Then
                If IsDBNull(dtTable.Rows(0)("QTLSAL")) = False Then
                    Dim bytes As Byte() = dtTable.Rows(0)("QTLSAL")
                    fs = New FileStream(gLDAppPath + "\image.bmp", FileMode.OpenOrCreate, FileAccess.Write)
                    fs.Write(bytes, 0, bytes.Length)
                    fs.Close()
                    Dim strFileDel As String = gLDAppPath + "\image.bmp"
                    ' The bytes saved to the file are read back as watermark XML, and the
                    ' temporary file is deleted afterward.
                    CType(objrpt.Watermark, DevExpress.XtraPrinting.Drawing.Watermark).RestoreFromXml(gLDAppPath + "\image.bmp")
                    If System.IO.File.Exists(strFileDel) = True Then
                        Kill(strFileDel)
                    End If
                End If
            End If
            ''''''''''''''''''''''''''''''''''''''Print Watermark on reports
            objrpt.ShowPreview()
            objrpt = Nothing
        Catch ex As Exception
            LDException.ExceptionMsg(ex, Me)
        End Try
    End Sub
    Private Sub chkEditEntireDt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEditEntireDt.CheckedChanged
        ' Checking the box only disables the pickers. Unchecking it enables them and resets both
        ' to today.
        If chkEditEntireDt.Checked = True Then
            DtpFromDate.Enabled = False
            DtpToDate.Enabled = False
        Else
            DtpFromDate.Enabled = True
            DtpToDate.Enabled = True
            DtpFromDate.DateTime = Now.Date
            DtpToDate.DateTime = Now.Date
        End If
    End Sub

    Private Sub Closing()
        Try
            ' On Yes, the menu item mnubrokletter is enabled again and the form disposes and
            ' closes itself. On No, nothing changes.
            If DevExpress.XtraEditors.XtraMessageBox.Show("Are You Sure..? Do You Want To Save and Close this Window..?", "Clicked : " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mblnSureTerminate = True
                frmMenu.mnubrokletter.Enabled = True
                GC.Collect()
                GC.SuppressFinalize(Me)
                Me.Dispose(True)
                Me.Close()
            End If
        Catch ex As Exception
            LDException.ExceptionMsg(ex, Me)
        End Try
    End Sub

#Region "Form Events"

    Private Sub frmKsBrokReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim ObjmyToolBarXTra As New LDToolBar
            Dim Itmcol As New ArrayList
            ' Adds three toolbar captions in order, at positions 0, 1 and 2 in the list.
            Itmcol.Add("Export All")
            Dim PrintItem As Integer = Itmcol.Add("PrintAllRpts")
            Itmcol.Add("Exit")
            ObjmyToolBarXTra.LD_ToolBar(Me, BarManagerRptAll, Bar1, Itmcol)

            ' Both dates start at today, and the entire-date box starts checked.
            DtpFromDate.DateTime = Now.Date
            DtpToDate.DateTime = Now.Date
            chkEditEntireDt.Checked = True
            ' The title joins the text with the current date and time in its default string form.
            mStrTitle = "KS BROKERAGE REPORTS" & " " + System.DateTime.Now.ToString
            Me.Top = 0
            Me.Left = 0

        Catch err As Exception
            LDException.ExceptionMsg(err, Nothing)
        End Try
    End Sub

#End Region

#Region "Tool Bar Events"

    Private Sub BarManagerRptAll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerRptAll.ItemClick
        ' Routes on the clicked item's image index: 0 loads the data, 1 exports it and 2 asks to
        ' close. Any other index does nothing.
        Select Case (e.Item.ImageIndex)
            Case 0
                SellFutSum(0)
            Case 1
                PrintReports()
            Case 2
                Closing()
        End Select
    End Sub

#End Region


End Class

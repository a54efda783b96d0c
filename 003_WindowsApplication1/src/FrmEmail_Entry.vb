' Lets the user pick an email category and an optional date range, loads the matching archived
' email records into a grid, opens a record's stored PDF on double-click, and exports the grid to
' Excel. The category list is filled once when lectype's handle is created; cmdRefresh_Click runs
' IsValid, then GetAllRecords builds the SQL (through AddSearchCriteria) and binds the grid
' itself. Changing the category or the entire-date checkbox clears the grid, so a refresh is
' needed again. Option Compare Text makes the string "=" comparisons here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.IO
Imports CCMService.Common

Public Class FrmEmail_Entry
    ''' <summary>
    ''' Result of the last refresh; cmdRefresh_Click uses it only to decide whether to show the
    ''' no-data message.
    ''' </summary>
    Dim DtEmailRecord As DataTable
    Dim IsFormClose As Boolean
    Dim objCommonfunction As New LDcommonFunctions
    Public gcDocFileName As String = ""
    ''' <summary>
    ''' Full path of the last PDF written to the TempFile folder by the double-click handler.
    ''' </summary>
    Dim gcDocRefNo As String = ""
    ''' <summary>
    ''' Fallback viewer, used only when both Process.Start attempts in the double-click handler
    ''' throw.
    ''' </summary>
    Private pdfViewer As New DevExpress.XtraPdfViewer.PdfViewer()

    Dim objTB As LDToolBar
    ''' <summary>
    ''' Table most recently bound to the grid by GetAllRecords.
    ''' </summary>
    Dim DTDataSource As DataTable
    Friend objReportHelper As ReportHelper = Nothing

    ''' <summary>
    ''' The grid is cleared as soon as the category starts to change, so shown rows never belong to
    ''' a category other than the selected one.
    ''' </summary>
    Private Sub lectype_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles lectype.EditValueChanging
        grConEmailRecord.DataSource = Nothing
    End Sub

    Private Sub lectype_HandleCreated(sender As Object, e As EventArgs) Handles lectype.HandleCreated
        lectype.Visible = True
        Dim SQLStr As String = ""
        Dim Encrstr As String = ""

        ' The list is queried only while no data source is set, so a recreated handle keeps the
        ' existing list.
        If lectype.Properties.DataSource Is Nothing Then
            SQLStr += "select EMAILCATEGORY from EMAILCONFIG"

            ' For Oracle, a random suffix (LDConst.ConstRan plus the Rnd value) is appended, the
            ' query is logged, and it is then encrypted with the Oracle key. Other database types
            ' pass plain SQL; Encrstr is always passed empty.
            If appConfig.DbType = DatabaseType.ORACLE Then
                appConfig.Rnumber = Rnd()
                SQLStr += LDConst.ConstRan & appConfig.Rnumber
                Logger.WriteLog(LogCategory.Trace, LDConst.ConstLog & SQLStr)
                SQLStr = CommonCryptoEngine.EncryptSql(SQLStr, LDConst.ConstEncrCdOra)
                Logger.WriteLog(LogCategory.Trace, LDConst.ConstLogEncr & SQLStr)
            End If
            lectype.Properties.DataSource = _
            DBFunctions.GetDataTable(SQLStr, appConfig.AppStartUpPath, appConfig.AppConfigPath, appConfig.DbConnections(0), Encrstr, appConfig.DbType).DefaultView
            lectype.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            lectype.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            lectype.Properties.ShowPopupShadow = False
            ' Display and value members are the same column, so EditValue is the category text
            ' that GetAllRecords filters on.
            lectype.Properties.DisplayMember = "EMAILCATEGORY"
            lectype.Properties.ValueMember = "EMAILCATEGORY"
        End If
    End Sub

    Private Sub grConEmailRecord_DoubleClick(sender As Object, e As EventArgs) Handles grConEmailRecord.DoubleClick
        Dim objArc As New CCMService.Entity.Archive
        Const gcDelimiter As String = "."
        Try
            WaitForm.Instance.Visible = True

            ' Rows whose DOCBLOB is null do nothing on double-click.
            If Not IsDBNull(grvwEmailRecords.GetRowCellValue(grvwEmailRecords.FocusedRowHandle, "DOCBLOB")) Then
                Dim fbytBlob As Byte()
                Dim DocName As String = ""

                fbytBlob = CType(grvwEmailRecords.GetRowCellValue(grvwEmailRecords.FocusedRowHandle, "DOCBLOB"), Byte())
                DocName = CStr(grvwEmailRecords.GetRowCellValue(grvwEmailRecords.FocusedRowHandle, "DOCFILENAME"))

                ' The PDF is written to TempFile\<DOCFILENAME>.pdf; the TempFile folder is made if
                ' it is missing.
                If Not IO.Directory.Exists(Application.StartupPath & "\TempFile") Then IO.Directory.CreateDirectory(Application.StartupPath & "\TempFile")
                ' The name is DOCFILENAME plus ".pdf", e.g. "inv01" gives
                ' StartupPath\TempFile\inv01.pdf; FileMode.Create overwrites a file of the same
                ' name.
                gcDocRefNo = Application.StartupPath & "\TempFile\" & DocName & ".pdf"


                Dim fs As New FileStream(Application.StartupPath & "\TempFile\" & DocName & ".pdf", FileMode.Create, FileAccess.ReadWrite)

                fs.Write(fbytBlob, 0, fbytBlob.Length)
                fs.Close()
                fs = Nothing

                Dim Action As String = COMMON_ACTION_VIEW
                Dim Str As String = String.Format("{0}" & gcDelimiter & "{1}" & gcDelimiter, Action, gcDocRefNo)

                ' A viewer is launched only for a non-empty blob whose file now exists.
                If Not fbytBlob Is Nothing AndAlso fbytBlob.Length > 0 Then
                    If My.Computer.FileSystem.FileExists(gcDocRefNo) Then
                        Try
                            Dim proMin As Process
                            ' Three tries in order: start COMMON_ACTION_VIEW with the quoted path,
                            ' then COMMON_ACTION_VIEWPDF, then read the file back into memory and
                            ' show it in pdfViewer. The quotes keep a path with spaces as one
                            ' argument.
                            proMin = System.Diagnostics.Process.Start(Action, """" & gcDocRefNo & """")
                        Catch exp As Exception
                            Try
                                Action = COMMON_ACTION_VIEWPDF
                                Dim autoStr As String = String.Format("{0}" & gcDelimiter & "{1}" & gcDelimiter, Action, gcDocRefNo)
                                Dim proMax As Process
                                proMax = System.Diagnostics.Process.Start(Action, """" & gcDocRefNo & """")

                            Catch ex As Exception
                                Dim ms As New MemoryStream(File.ReadAllBytes(gcDocRefNo))


                                pdfViewer.LoadDocument(ms)

                                pdfViewer.Show()

                                WaitForm.Instance.Visible = False
                            End Try
                        End Try
                    End If
                End If
            End If
        Catch ex As Exception
            PublishException(ex, Me)
        Finally
            ' Runs on every path, so the wait form is hidden even after an exception.
            WaitForm.Instance.Visible = False
        End Try
    End Sub

    Private Sub frmEmail_Entry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure: category, then (only when entire-date is
    ''' unchecked) start date present and not after today, end date present, start not after end.
    ''' DateValue(Now) is today at midnight, so a start of today passes; start 10th with end 5th
    ''' fails the last check. lectype is re-enabled first.
    ''' </summary>
    Private Function IsValid() As Boolean
        lectype.Enabled = True
        If lectype.Text.ToString.Trim = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please Check Entry for Category", Me.Text, MessageBoxButtons.OK)
            Return False
        End If
        If chkEditEntireDt.CheckState = CheckState.Unchecked Then
            If dteditStartOpening.Text.Trim().Equals(String.Empty) Or dteditStartOpening.DateTime > DateValue(Now) Then

                DevExpress.XtraEditors.XtraMessageBox.Show("Start date should not be empty or more than today date", Me.Text, MessageBoxButtons.OK)
                Return False
            End If
            If dteditEndOpening.Text.Trim().Equals(String.Empty) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("End date should not be empty", Me.Text, MessageBoxButtons.OK)
                Return False
            End If

            If Not String.IsNullOrEmpty(dteditStartOpening.Text) And Not String.IsNullOrEmpty(dteditEndOpening.Text) And dteditStartOpening.DateTime > dteditEndOpening.DateTime Then
                DevExpress.XtraEditors.XtraMessageBox.Show("End date should be greater than or same as Start date", Me.Text, MessageBoxButtons.OK)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' The grid is cleared before loading; GetAllRecords binds it, and its return value here only
    ''' drives the no-data message. The wait form is hidden on both paths.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        If Not IsValid() Then Exit Sub
        grConEmailRecord.DataSource = Nothing
        WaitForm.Instance.Visible = True
        DtEmailRecord = GetAllRecords()
        If DtEmailRecord Is Nothing OrElse DtEmailRecord.Rows.Count = 0 Then
            WaitForm.Instance.Visible = False
            DevExpress.XtraEditors.XtraMessageBox.Show("No Data Available.", "Task Archive" & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        WaitForm.Instance.Visible = False
    End Sub

    Private Function GetAllRecords() As DataTable
        Dim strRefreshSQL As String = String.Empty
        Dim Encrstr As String = ""
        strRefreshSQL += "select EmailID,EMAILCATEGORY, EMAILADDRESS,EMAILSENDDESC,EMAILSENDERDESC, "
        strRefreshSQL += "EMAILDATETIME,EMAILSUBJECT,DOCBLOB,DOCFILENAME "
        strRefreshSQL += "from " & cDBMailName & " where 1=1"
        ' Single quotes in the category are doubled, e.g. O'Brien becomes 'O''Brien'.
        strRefreshSQL &= " and EMAILCATEGORY= " & _
            "'" & Replace(Convert.ToString(lectype.EditValue), "'", "''") & "'"
        ' With start text present, both trunc(emaildatetime) bounds are inclusive and the dates
        ' are concatenated as strings in the current culture's format.
        If Not String.IsNullOrWhiteSpace(dteditStartOpening.Text) Then
            strRefreshSQL = strRefreshSQL & vbCrLf & " and trunc(" & cDBMailName & ".emaildatetime) >= " & _
                "'" & CDate(dteditStartOpening.DateTime.Date) & "'" & vbCrLf
            strRefreshSQL = strRefreshSQL & " and trunc(" & cDBMailName & ".emaildatetime)<= " & _
                "'" & CDate(dteditEndOpening.DateTime.Date) & "'" & vbCrLf
        Else
            ' Here the start text is blank, and AddSearchCriteria returns an empty string whenever
            ' either date text is blank, so no date filter is added. Since the entire-date
            ' checkbox clears both dates, checking it also loads every date.
            If dteditStartOpening.DateTime.Date.Equals(dteditEndOpening.DateTime.Date) Or chkEditEntireDt.CheckState = CheckState.Checked Then
                strRefreshSQL += AddSearchCriteria("EMAILDATETIME")
            End If
        End If
        If appConfig.DbType = DatabaseType.ORACLE Then
            appConfig.Rnumber = Rnd()
            strRefreshSQL += LDConst.ConstRan & appConfig.Rnumber
            Logger.WriteLog(LogCategory.Trace, LDConst.ConstLog & strRefreshSQL)
            strRefreshSQL = CommonCryptoEngine.EncryptSql(strRefreshSQL, LDConst.ConstEncrCdOra)
            Logger.WriteLog(LogCategory.Trace, LDConst.ConstLogEncr & strRefreshSQL)
        End If
        ' If this first fetch returns Nothing, Nothing is returned and the grid stays unbound;
        ' otherwise the same SQL is run through DBFunctions.GetDataTable and that table is bound.
        DTDataSource = appConfig.GetDataTable(strRefreshSQL, appConfig.DbType)
        If DTDataSource IsNot Nothing Then
            DTDataSource = DBFunctions.GetDataTable(strRefreshSQL, appConfig.AppStartUpPath, appConfig.AppConfigPath, appConfig.DbConnections(0), Encrstr, appConfig.DbType)
            grConEmailRecord.DataSource = DTDataSource
            ' EmailID and DOCBLOB are hidden but kept, since the double-click handler reads
            ' DOCBLOB and DOCFILENAME from the focused row.
            grvwEmailRecords.Columns("EmailID").Visible = False
            grvwEmailRecords.Columns("DOCBLOB").Visible = False
        End If
        Return DTDataSource
    End Function

    ''' <summary>
    ''' Returns "" if either date text is blank. Equal dates give only a lower bound ("&gt;=
    ''' start"), e.g. start and end both on the 1st; different dates give an inclusive range.
    ''' </summary>
    Private Function AddSearchCriteria(ByVal strfieldname As String) As String
        Dim strCriteria As String = String.Empty
        If dteditStartOpening.Text.Trim().Equals(String.Empty) Or dteditEndOpening.Text.Trim().Equals(String.Empty) Then
            Return strCriteria
        End If
        If dteditStartOpening.DateTime.Date.CompareTo(dteditEndOpening.DateTime.Date).Equals(0) Then
            strCriteria = " and " & strfieldname & " >= " & "'" & dteditStartOpening.DateTime.Date & "'" & vbCrLf
        Else
            strCriteria = " and " & strfieldname & " >= " & "'" & dteditStartOpening.DateTime.Date & "'" _
                        & " and " & strfieldname & "<= " & "'" & dteditEndOpening.DateTime.Date & "'"
        End If
        Return strCriteria
    End Function

    ''' <summary>
    ''' Checking disables both date editors, and either change clears both dates, so IsValid then
    ''' skips the date checks.
    ''' </summary>
    Private Sub ChkEditEntireDt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEditEntireDt.CheckedChanged
        dteditStartOpening.Enabled = Not chkEditEntireDt.Checked
        dteditEndOpening.Enabled = Not chkEditEntireDt.Checked
        dteditStartOpening.Text = String.Empty
        dteditEndOpening.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Clears the grid so results never disagree with the checkbox state.
    ''' </summary>
    Private Sub ChkEditEntireDt_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles chkEditEntireDt.EditValueChanging
        grConEmailRecord.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Keeps the date editors disabled while entire-date is checked.
    ''' </summary>
    Private Sub ChkEditEntireDt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles chkEditEntireDt.Validating
        If chkEditEntireDt.CheckState = CheckState.Checked Then
            dteditStartOpening.Enabled = False
            dteditEndOpening.Enabled = False
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            ' On Yes, the main menu item for this report is re-enabled and IsFormClose is set
            ' before the form closes.
            If XtraMessageBox.Show("Are you sure want to exit?", "Task Archive" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                frmMain.mnuEmailReport.Enabled = True
                IsFormClose = True
                Me.Close()
            End If
        Catch ex As Exception
            PublishException(ex, Me)
        End Try
    End Sub

    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Try
            ' The copy lets DOCBLOB and EmailID be dropped from the export without touching the
            ' grid's data. If the grid is not bound, TryCast yields Nothing, and the exception
            ' goes to PublishException.
            Dim outputDataTable As DataTable = TryCast(grvwEmailRecords.DataSource, DataView).Table.Copy()
            outputDataTable.Columns.Remove("DOCBLOB")
            outputDataTable.Columns.Remove("EmailID")
            CustomExporttoExcel(outputDataTable, Me, True)
        Catch ex As Exception
            PublishException(ex, Me)
        End Try
    End Sub
End Class

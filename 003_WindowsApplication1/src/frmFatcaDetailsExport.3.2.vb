' Loads client rows into grvConFatcaExport, lets the user tick rows through its Select column, and
' exports or lists the ticked rows. frmrefresh sets which filter controls are usable, checks the
' date criteria and binds the query result; frmexcel and frmexport then read the ticked rows from
' that grid. frmexport writes the ticked clients to a tilde-separated file, transfers it, runs a
' stored procedure on it, and then either offers the produced file for download or clears the grid
' and starts mThreadExport. selectcount and lblcount are shared by refresh and export and go back
' to zero after a successful refresh or export. Option Compare Text makes string comparisons with
' = in this file ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.IO
Imports System.Text

Partial Public Class frmFatcaDetailsExport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rebuilds the grid from GetRefreshQuery. The control states are set before any check, so they
    ''' stay changed even when a check below ends the refresh early.
    ''' </summary>
    Public Sub frmrefresh()
        Try
            lefirm.Enabled = False
            chkEditEntireDt.Enabled = True
            chkignoreinactiveclient.Enabled = True
            chkmodifieddata.Enabled = True
            chkonlyunexpclient.Enabled = True
            chkselectall.Enabled = True
            chkEditEntireDt.Enabled = True
            chkignoreinactiveclient.Enabled = True
            chkmodifieddata.Enabled = True
            chkonlyunexpclient.Enabled = True
            chkselectall.Enabled = True
            chkselectedclient.Checked = False
            chkpoagurdian.Enabled = True

            ' Date criteria are only required when chkpoagurdian is unticked. Comparing Text with
            ' Nothing in VB treats Nothing as an empty string, so two empty date boxes with
            ' chkEditEntireDt unticked stop the refresh.
            If chkpoagurdian.Checked = False Then
                If chkEditEntireDt.CheckState = CheckState.Unchecked AndAlso dteditStartOpening.Text = Nothing AndAlso dteditEndOpening.Text = Nothing Then
                    XtraMessageBox.Show("Select Date Criteria", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            If chkpoagurdian.Checked = True Then
                chkEditEntireDt.Enabled = False
                dteditStartOpening.Enabled = False
                dteditEndOpening.Enabled = False
            Else
                If chkEditEntireDt.CheckState = CheckState.Checked Then
                    dteditStartOpening.Enabled = False
                    dteditEndOpening.Enabled = False
                Else
                    dteditStartOpening.Enabled = True
                    dteditEndOpening.Enabled = True
                End If
            End If

            If ValidateOnRefresh() = False Then
                Exit Sub
            End If

            ' Both grids are cleared first, so a refresh that finds no rows leaves the export grid
            ' empty rather than showing stale data.
            grvConFatcaExport.DataSource = Nothing
            grvConTempTable.DataSource = Nothing

            WaitForm.Instance("Loading...") = True

            Dim lcSql As String
            Dim loDt As DataTable = Nothing
            Try
                lcSql = GetRefreshQuery()
                loDt = GetDataTable(lcSql)
            Finally
                ' Runs in Finally so the wait form is hidden even when the query or GetDataTable
                ' throws; the outer Catch then reports the error.
                WaitForm.Instance("Loading...") = False
            End Try

            If loDt IsNot Nothing AndAlso loDt.Rows.Count > 0 Then
                grvConFatcaExport.DataSource = loDt
            Else
                WaitForm.Instance("Loading...") = False
                XtraMessageBox.Show("No Data Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' A fresh result starts with no counted selection; frmexport recounts the ticked rows
            ' itself.
            lblcount.Text = "0"
            selectcount = 0

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the ticked rows in a spreadsheet view with four trimmed text columns.
    ''' </summary>
    Public Sub frmexcel()
        Try

            If lefirm.EditValue = "" Then
                XtraMessageBox.Show("No Firm Selected", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            If grvwFatcaExport.RowCount > 0 Then
                grvwFatcaExport.FocusedRowHandle = -1
                ' The grid source must be a DataView; otherwise TryCast gives Nothing, .Table
                ' throws, and CatchOperations reports it. Reading the underlying table means grid
                ' filters do not hide ticked rows from this list.
                Dim dt As DataTable = TryCast(grvwFatcaExport.DataSource, DataView).Table
                Dim dtexcel As New DataTable
                Dim drow() As DataRow
                ' The filter string becomes "Select =1", so only rows whose Select column equals 1
                ' are returned.
                drow = dt.Select("Select =" & 1)

                dtexcel.Columns.Add("Client Code", GetType(String))
                dtexcel.Columns.Add("Client Name", GetType(String))
                dtexcel.Columns.Add("ZENSATRO No.", GetType(String))
                dtexcel.Columns.Add("Account Type", GetType(String))

                If drow.Length > 0 Then
                    For i As Integer = 0 To drow.Length - 1
                        Dim ccode, cname, ldccmno, actype As Object
                        ccode = drow(i)("Client Code").ToString.Trim
                        cname = drow(i)("Client Name").ToString.Trim
                        ldccmno = drow(i)("ZENSATRO No.").ToString.Trim
                        actype = drow(i)("Account Type").ToString.Trim
                        dtexcel.Rows.Add(ccode, cname, ldccmno, actype)
                    Next
                End If
                ' Runs even when no row is ticked, in which case the spreadsheet shows only the
                ' four column headers.
                FrmSpreadSheet.ShowDocument(dtexcel, Me, True, Nothing, Nothing, False, True, False)
            Else
                XtraMessageBox.Show("No Records Selected Yet", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Public Sub frmexit()
        Try
            ' On Yes, IsExiting is set and the menu entry is enabled again before the form closes.
            If XtraMessageBox.Show("Do You Want To Close", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                frmMenu.mnuFATCAdetailsExp.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Public Sub frmexport()
        Try
            Dim csvExportdetailfilename As String
            ' The stamp holds only day, year, 12-hour hour and seconds, so exports made at
            ' different times can produce the same name.
            csvExportdetailfilename = "FATCAClientList" & Now.ToString("ddyyyyhhss") & ".csv"

            Dim csvExportfilename As String
            csvExportfilename = "FATCA_ExportClientList" & Now.ToString("ddyyyyhhss") & ".csv"

            Dim pcoutputfile As String
            pcoutputfile = "ExportFatcaPoaGurdianFile." & Now.ToString("ddMMyyyy") & ".txt"

            Dim lcFilepath, lcFilename As String
            Dim loparam, loparamdetail As ArrayList

            lcFilename = String.Empty
            lcFilepath = ""
            loparam = New ArrayList
            loparamdetail = New ArrayList
            Dim strdetail As String = String.Empty

            '*****Remove Grid Filters
            Me.grvwFatcaExport.CloseEditor
            ' Closing and validating the editor commits a pending Select edit, and clearing
            ' filters makes RowCount and row handles 0 to RowCount-1 cover every row, not just the
            ' visible ones.
            Me.grvwFatcaExport.ValidateEditor
            If Me.grvwFatcaExport.FilteredColumnsCount > 0 Then Me.grvwFatcaExport.ClearColumnsFilter()

            ' The firm is required only when chkpoagurdian is unticked.
            If lefirm.EditValue = "" AndAlso chkpoagurdian.Checked = False Then
                XtraMessageBox.Show("No Firm Selected", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            If grvwFatcaExport.RowCount = 0 Then
                XtraMessageBox.Show("No Record Selected", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            selectcount = 0
            With Me.grvwFatcaExport
                Dim currentrow As Integer = Me.grvwFatcaExport.FocusedRowHandle
                For x As Integer = 0 To Me.grvwFatcaExport.RowCount - 1
                    ' The check passes for Checked and Unchecked, so counting is skipped only when
                    ' chkselectall is indeterminate. chkselectedclient ends up ticked as soon as
                    ' one row has Select = 1; before that, each unticked row unticks it.
                    If chkselectall.CheckState = CheckState.Checked Or chkselectall.CheckState = CheckState.Unchecked Then
                        If Me.grvwFatcaExport.GetRowCellValue(x, "Select") = 1 Then
                            chkselectedclient.Checked = True
                            selectcount += 1
                        ElseIf selectcount = 0 Then
                            chkselectedclient.Checked = False
                        Else
                            Continue For
                        End If
                    End If
                Next
            End With
            lblcount.Text = selectcount
            If selectcount = 0 Then
                XtraMessageBox.Show("No Record Selected", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Overwrites any file of the same name in gcLocalOutPutFolder, using the system
            ' default encoding.
            Using sw As StreamWriter = New StreamWriter(gcLocalOutPutFolder & "/" & csvExportdetailfilename, False, System.Text.Encoding.Default)
            With Me.grvwFatcaExport
                Dim currentrow As Integer = Me.grvwFatcaExport.FocusedRowHandle

                For x As Integer = 0 To .RowCount - 1
                    If Me.grvwFatcaExport.GetRowCellValue(x, "Select") = 1 Then
                        ' Each ticked row becomes one line, for example code C01 and name Alpha
                        ' give "C01~Alpha~". The "99~" line written after the loop marks the end
                        ' of the list.
                        strdetail = ""

                        strdetail = strdetail & .GetRowCellValue(x, "Client Code").ToString & "~"
                        strdetail = strdetail & .GetRowCellValue(x, "Client Name").ToString & "~"

                        sw.WriteLine(strdetail.ToString())
                    End If

                Next
            End With

            sw.WriteLine("99~")
            sw.Close()
            End Using

            ' A failed transfer ends the export before the user is asked to confirm, leaving
            ' selectcount and lblcount as just counted.
            If Ftptransfer(gcLocalOutPutFolder, csvExportdetailfilename) = False Then
                Exit Sub
            End If

            If XtraMessageBox.Show("Do You Want To Export", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                With loparam
                    .Add("oresult¥O¥C¥")
                    .Add("icFirmnumber¥I¥C¥" & lefirm.EditValue)
                    .Add("icFinancialyear¥I¥C¥" & gcFinancialyear)
                    .Add("inClientselection¥I¥N¥" & IIf(chkselectedclient.Checked = True, 1, 0))
                    .Add("icImportFile¥I¥C¥" & csvExportdetailfilename)
                    .Add("icFiledirectory¥I¥C¥" & gcOutputfolder)
                    .Add("icSecuritiesFile¥I¥C¥" & csvExportfilename)
                    .Add("inOnlyunexported¥I¥N¥" & IIf(chkonlyunexpclient.Checked = True, 1, 0))
                    .Add("inEntirebranch¥I¥N¥" & 1)
                    .Add("icBranchcode¥I¥C¥")
                    .Add("icStartclientcode¥I¥C¥")
                    .Add("icEndclientcode¥I¥C¥")
                    .Add("inIgnoreInactiveclient¥I¥N¥" & IIf(chkignoreinactiveclient.Checked = True, 1, 0))
                    .Add("inOnlymodified¥I¥N¥" & IIf(chkmodifieddata.Checked = True, 1, 0))
                    .Add("icfatcapogurdianfag¥I¥C¥" & IIf(chkpoagurdian.Checked = True, "Y", "N"))
                End With
                ' Uses &= on lcSql1, so the text is added to whatever lcSql1 already holds from
                ' earlier calls.
                lcSql1 &= "select tbltempfatcaerror.cclientcode as ""Client Code"", tbltempfatcaerror.cerrordesc as ""Status"", tbltempfatcaerror.cFirmnumber as ""Firmnumber"", tbltempfatcaerror.cexchange as ""Segment"""
                lcSql1 &= "from tbltempfatcaerror¥FailTrades"

                loparamdetail.Add(lcSql1)

                Try
                    loDataSet = ModDataCall.LD_ExecProcedureTemp("ZENSATRO.Sp_Fatcafileldccm", loparam, 1, loparamdetail, lcResult)
                    If loDataSet Is Nothing Then
                        XtraMessageBox.Show("No Data Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If

                    pThreadData = loDataSet
                    pcThreadMsg = lcResult
                    ' A result starting with "99" binds the procedure's first table to the temp
                    ' grid and shows the rest of the message with those two characters removed.
                    If UCase(Mid(pcThreadMsg, 1, 2)) = "99" Then
                        grvConTempTable.DataSource = pThreadData.Tables(0)
                        XtraMessageBox.Show(Trim(lcResult.Substring(2)), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

                        ' When the message contains "Records E", the user picks where to save the
                        ' produced file. The default name is the text file when chkpoagurdian is
                        ' ticked, otherwise the securities CSV.
                        If lcResult.Contains("Records E") Then

                            With frmMenu.Cmdlg
                                .Title = "FATCA File Export"
                                .InitialDirectory = gcOutputfolder
                                If chkpoagurdian.Checked = True Then
                                    .FileName = pcoutputfile
                                Else
                                    .FileName = csvExportfilename
                                End If
                                .CheckFileExists = False
                                .CheckPathExists = True
                                If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                            End With

                            ' An empty file name ends the export.
                            If frmMenu.Cmdlg.FileName = "" Then Exit Sub
                            Dim lcsafiles = frmMenu.Cmdlg.SafeFileName
                            If chkpoagurdian.Checked = True Then
                                pcSourceFile = lcfthostname & pcoutputfile
                            Else
                                pcSourceFile = lcfthostname & csvExportfilename
                            End If
                            pcTargetFile = frmMenu.Cmdlg.FileName

                            If lcsafiles = "" Then Exit Sub
                            ' The download is skipped when source and target paths match ignoring
                            ' case. The Exit Sub after the message means the reset, clearing and
                            ' thread start below do not run on this path.
                            If UCase(pcSourceFile) <> UCase(pcTargetFile) Then FtpDownloadExpFile(pcSourceFile, pcTargetFile)
                            Dim lcimportHint As String = "File " + pcSourceFile + " Saved in " + pcTargetFile
                            XtraMessageBox.Show(Me, lcimportHint, "ZENSATRO - " & Me.Text)

                            Exit Sub
                        End If
                    End If
                    ' Reached when the result does not start with "99", or starts with "99"
                    ' without "Records E". The grids are then made read-only before mThreadExport
                    ' starts.
                    lblcount.Text = "0"
                    selectcount = 0
                    ClearDataAfterExport()
                    Me.grvwTempTable.OptionsBehavior.Editable = False
                    Me.grvwFatcaExport.OptionsBehavior.Editable = False
                    grvwTempTable.OptionsView.ShowGroupPanel = False
                    mThreadExport.Start()

                Catch ex As Exception
                    ' Errors from the procedure are stored in pcThreadErrmsg and are shown
                    ' here.
                    pcThreadErrmsg = ex.Message
                    CatchOperations(ex, Me)
                End Try
            Else
                ' Choosing No only resets the count. The detail file written and transferred above
                ' stays in place.
                lblcount.Text = "0"
                selectcount = 0
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class

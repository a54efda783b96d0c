' Shows pending and passed brokerage-change requests in a grid, and writes CSV files for the
' approved ones before flagging them as done. The constructor fills the shared connection globals
' (gcUserId, gcUserPass, gcDataString) that both query handlers pass to LD_DataTable.
' CmdGetData_Click loads and formats the grid, and grvwMain_RowStyle then colours its pending
' rows. cmdGenerate_Click runs on its own query: it writes an optional delivery file and an
' optional jobbing file, then runs one UPDATE so the same rows are not picked up again. Option
' Compare Text makes every string "=" and "<>" here case-insensitive, including the "99" status
' checks and the "Pending" match.
Option Compare Text
Imports DevExpress.Utils
Public Class FrmBrokFileGen
    ''' <summary>
    ''' Lists the requests still waiting for file generation, leaving out rows already generated or
    ''' auto-rejected, and applies a 15:30:00 cut-off for requests made today.
    ''' </summary>
    Private Sub CmdGetData_Click(sender As Object, e As EventArgs) Handles CmdGetData.Click
        Try
            Dim gcCommand As String = String.Empty
            Dim dtdata As New DataTable
            Dim mCoutput As String = String.Empty
            gcCommand = ""
            ' Decode turns a 'Y' flag into 'Passed' and any other value, null included, into
            ' 'Pending'. grvwMain_RowStyle colours rows by matching that exact 'Pending' text.
            gcCommand = gcCommand + "     Select  Decode(Tblstockbrokcldetails.Cstatusflag,'Y','Passed','Pending') as Status ,Tblldcldetails.Cterminalid,"
            gcCommand = gcCommand + "     To_Date(dRequestDate, 'dd/MM/yyyy') dRequestDate,"
            gcCommand = gcCommand + "     To_Char(dRequestDate, 'hh:MI:ss') dRequestTime,"
            gcCommand = gcCommand + "            tblclmast.cclientname,"
            gcCommand = gcCommand + "            tblclmast.Ncommonclientnumber,"
            gcCommand = gcCommand + "            Tblstockbrokcldetails.Ndeliverycurrentbrok,"
            gcCommand = gcCommand + "            Tblstockbrokcldetails.Ndeliveryproposedbrok,"
            gcCommand = gcCommand + "            Tblstockbrokcldetails.Njobbingcurrentbrok,"
            gcCommand = gcCommand + "            Tblstockbrokcldetails.Njobbingproposedbrok,"
            ' The WHEN branches are tested in order, so a request with both the AM and RM user
            ' blank reports 'Pending At AM Level'. Passed rows, and rows with all three users
            ' filled, get a single space.
            gcCommand = gcCommand + "            Case"
            gcCommand = gcCommand + "            When Nvl(cAmUser, ' ') = ' ' and cStatusFlag <> 'Y' Then"
            gcCommand = gcCommand + "            'Pending At AM Level'"
            gcCommand = gcCommand + "            When Nvl(cRmUser, ' ') = ' ' and cStatusFlag <> 'Y' Then"
            gcCommand = gcCommand + "            'Pending At RM Level'"
            gcCommand = gcCommand + "            When Nvl(cChUser, ' ') = ' ' and cStatusFlag <> 'Y' Then"
            gcCommand = gcCommand + "            'Pending At CH Level'"
            gcCommand = gcCommand + "            Else"
            gcCommand = gcCommand + "            ' ' "
            gcCommand = gcCommand + "            End as cPendingLevel"
            gcCommand = gcCommand + "       From Tblstockbrokcldetails, Tblldcldetails, tblclmast"
            gcCommand = gcCommand + "      Where Tblstockbrokcldetails.Ncommonclientnumber ="
            gcCommand = gcCommand + "            Tblldcldetails.Ncommonclientnumber"
            gcCommand = gcCommand + "        and Tblstockbrokcldetails.Ncommonclientnumber ="
            gcCommand = gcCommand + "            tblclmast.Ncommonclientnumber"
            gcCommand = gcCommand + "        and Nvl(Tblstockbrokcldetails.Cfilegenerated,' ') <> 'Y'"
            gcCommand = gcCommand + "        and Nvl(Tblstockbrokcldetails.Cautoreject,' ') <> 'Y'"
            ' The cut-off is checked on the hh24miss number. A request made today at 15:29:59
            ' gives 152959 <= 153000 and is listed, while one at 15:30:01 gives 153001 and waits
            ' until tomorrow. Requests from earlier days are always listed.
            gcCommand = gcCommand + "                       and (Trunc(dRequestDate) < Trunc(sysdate) or"
            gcCommand = gcCommand + "               (Trunc(dRequestDate) = Trunc(sysdate) and       "
            gcCommand = gcCommand + "        To_number(to_char(dRequestDate, 'hh24miss')) <= 153000))"
            dtdata = New DataTable
            dtdata = LD_DataTable(gcCommand, gcUserId, gcUserPass, gcDataString(0), mCoutput)
            ' LD_DataTable reports its outcome through mCoutput. A leading "99" means success, and
            ' for any other prefix the text from the third character on is shown as the error
            ' message.
            If mCoutput.Substring(0, 2) <> "99" Then
                Global.DevExpress.XtraEditors.XtraMessageBox.Show(mCoutput.Substring(2), Me.Text)
                Return
            End If
            ' The grid is bound before the empty check, so an empty result also clears rows left
            ' from an earlier load.
            grConMain.DataSource = dtdata
            If dtdata.Rows.Count = 0 Then
                Global.DevExpress.XtraEditors.XtraMessageBox.Show("No Data Found For File Generation")
            End If
            ' Column keys are the upper-case aliases that the query returns. If an alias in the
            ' SQL is renamed, Columns(...) gives Nothing and the property set throws into the
            ' Catch block. The client number stays in the data source but is hidden from view.
            grvwMain.Columns("NCOMMONCLIENTNUMBER").Visible = False
            grvwMain.Columns("CTERMINALID").Caption = "UCC Code"
            grvwMain.Columns("CCLIENTNAME").Caption = "Client Name"
            grvwMain.Columns("DREQUESTDATE").Caption = "Request Date"
            grvwMain.Columns("DREQUESTTIME").Caption = "Request Time"
            grvwMain.Columns("NDELIVERYCURRENTBROK").Caption = "Delivery Curr Brok"
            grvwMain.Columns("NDELIVERYPROPOSEDBROK").Caption = "Delivery Prob Brok"
            grvwMain.Columns("NJOBBINGCURRENTBROK").Caption = "Jobbing Curr Brok"
            grvwMain.Columns("NJOBBINGPROPOSEDBROK").Caption = "Jobbing Prop Brok"
            grvwMain.Columns("CPENDINGLEVEL").Caption = "Pending Status Level"
            grvwMain.Columns("CTERMINALID").Width = 75
            grvwMain.Columns("CCLIENTNAME").Width = 250
            grvwMain.Columns("DREQUESTDATE").Width = 75
            grvwMain.Columns("DREQUESTTIME").Width = 75
            grvwMain.Columns("NDELIVERYCURRENTBROK").Width = 82
            grvwMain.Columns("NJOBBINGCURRENTBROK").Width = 111
            grvwMain.Columns("NDELIVERYPROPOSEDBROK").Width = 103
            grvwMain.Columns("NJOBBINGPROPOSEDBROK").Width = 106
            grvwMain.Columns("CPENDINGLEVEL").Width = 250
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The globals are set only when the product name, trimmed and compared case-insensitively,
    ''' equals "CCMClientMaster". Otherwise the form uses whatever values were already placed in
    ''' those globals. They are assigned before InitializeComponent so they are ready for the first
    ''' query.
    ''' </summary>
    Public Sub New()
        If System.Windows.Forms.Application.ProductName.Trim = "CCMClientMaster" Then
            gcUserId = "appuser"
            ' The database password comes from the ClientMasterDbPassword key in the application
            ' settings.
            gcUserPass = System.Configuration.ConfigurationManager.AppSettings("ClientMasterDbPassword")
            gcDataString(0) = "192.168.0.4/appdb"
            gcDataString(1) = "0002"
            gcDataString(2) = ""
            gcClmastOption = "MasterInfo"
            gcdefaultfirm = "MAG-000001"
            ' The local output folder is built from the start-up path with a "\cmoutput" subfolder
            ' appended.
            gcLocalOutPutFolder = Application.StartupPath + "\cmoutput"
            gcOutputfolder = "e:/cmoutput"
        End If
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs only after a Yes on the confirmation. It queries the approved rows that have not yet
    ''' been generated, writes up to two CSV files, and then marks those rows.
    ''' </summary>
    Private Sub cmdGenerate_Click(sender As Object, e As EventArgs) Handles cmdGenerate.Click
        Try
            If Global.DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Generate File ", Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Dim IsFileProposed As Boolean
                Dim IsFileJobProposed As Boolean
                Dim gcCommand As String = String.Empty
                Dim mcoutput As String = String.Empty
                Dim dtfile As DataTable
                gcCommand = ""
                ' Nvl turns a null proposed code into a single space, so the loops below can treat
                ' null and blank the same way.
                gcCommand = gcCommand + "   Select Tblldcldetails.Cterminalid, tblstockbrokcldetails.ncommonclientnumber,"
                gcCommand = gcCommand + "         Nvl(tblstockbrokcldetails.CDELIVERYPROPOSEDBROKCODE, ' ') as CDELIVERYPROPOSEDBROKCODE,"
                gcCommand = gcCommand + "         Nvl(tblstockbrokcldetails.CJOBBINGPROPOSEDBROKCODE, ' ') as CJOBBINGPROPOSEDBROKCODE"
                gcCommand = gcCommand + "    from tblstockbrokcldetails, Tblldcldetails"
                gcCommand = gcCommand + "    Where cStatusFlag = 'Y'"
                gcCommand = gcCommand + "    and Nvl(cFileGenerated, 'N') <> 'Y'"
                gcCommand = gcCommand + "    and tblstockbrokcldetails.ncommonclientnumber ="
                gcCommand = gcCommand + "        Tblldcldetails.ncommonclientnumber"
                dtfile = New DataTable
                mcoutput = String.Empty
                dtfile = LD_DataTable(gcCommand, gcUserId, gcUserPass, gcDataString(0), mcoutput)
                If mcoutput.Substring(0, 2) <> "99" Then
                    Global.DevExpress.XtraEditors.XtraMessageBox.Show(mcoutput.Substring(2), Me.Text)
                    Return
                End If
                Dim h As Integer
                ' This scan decides which files are needed. A single non-blank code in any row is
                ' enough to trigger that file, so a result with only jobbing codes skips the
                ' delivery dialog and the delivery file completely.
                For h = 0 To dtfile.Rows.Count - 1
                    If Not String.IsNullOrWhiteSpace(dtfile.Rows(h).Item("CDELIVERYPROPOSEDBROKCODE")) Then
                        IsFileProposed = True
                    End If
                    If Not String.IsNullOrWhiteSpace(dtfile.Rows(h).Item("CJOBBINGPROPOSEDBROKCODE")) Then
                        IsFileJobProposed = True
                    End If
                Next
                ' Both names come from the same time-of-day pattern, so two files made in one run
                ' usually share the same timestamp suffix.
                Dim StrFilename As String = "BrokReduDeli" + TimeOfDay.ToString("hhmmss") + ".Csv"
                Dim StrFilenameJob As String = "BrokReduJob" + TimeOfDay.ToString("hhmmss") + ".Csv"
                ' This dialog is shown only when a delivery file will be written. Cancelling it
                ' exits before any file is written or any row is marked.
                If IsFileProposed Then
                    SaveFileDialog1.FileName = StrFilename
                    If (SaveFileDialog1.ShowDialog() = DialogResult.Cancel) Then
                        Exit Sub
                    End If
                End If
                ' Each comma-separated entry becomes its own output line. With four entries per
                ' list, every row that has a code yields four BSE lines and then four NSE lines,
                ' eight in all. Split keeps the space in "C ", so that field is written as "C ".
                Dim FirstTitle = "NM,C ,OU,FS"
                Dim SecondTitle = "NW,NN,OU,FS"
                If IsFileProposed Then
                    ' The writer opens the chosen path with append off, so an existing file with
                    ' that name is overwritten.
                    Dim sw As New System.IO.StreamWriter(SaveFileDialog1.FileName)
                    Dim k As Integer
                    For k = 0 To dtfile.Rows.Count - 1
                        Dim CheckNull() As String
                        CheckNull = FirstTitle.Split(",")
                        ' A code that Nvl turned into ' ' trims to "", so the row adds no lines to
                        ' this file.
                        If Trim(dtfile.Rows(k).Item("CDELIVERYPROPOSEDBROKCODE")) <> "" Then
                            Dim i As Integer
                            For i = 0 To CheckNull.Length - 1
                                ' For terminal A and code B, a line reads "A,B,BSE,NM,<yesterday
                                ' as dd/MM/yyyy>,0,", ending with a trailing comma. The date is
                                ' recomputed from Now on every line.
                                mcoutput = dtfile.Rows(k).Item("CTERMINALID") & ","
                                mcoutput = mcoutput & Trim(dtfile.Rows(k).Item("CDELIVERYPROPOSEDBROKCODE")) & ","
                                mcoutput += "BSE,"
                                mcoutput += CheckNull(i) & ","
                                mcoutput += DateAdd(DateInterval.Day, -1, Now.Date).ToString("dd/MM/yyyy") & ","
                                mcoutput += "0,"
                                sw.WriteLine(mcoutput)
                            Next
                            CheckNull = SecondTitle.Split(",")
                            Dim j As Integer
                            For j = 0 To CheckNull.Length - 1
                                mcoutput = dtfile.Rows(k).Item("CTERMINALID") & ","
                                mcoutput = mcoutput & Trim(dtfile.Rows(k).Item("CDELIVERYPROPOSEDBROKCODE")) & ","
                                mcoutput += "NSE,"
                                mcoutput += CheckNull(j) & ","
                                mcoutput += DateAdd(DateInterval.Day, -1, Now.Date).ToString("dd/MM/yyyy") & ","
                                mcoutput += "0,"
                                sw.WriteLine(mcoutput)
                            Next
                        End If
                    Next
                    ' The delivery file is closed before the jobbing dialog opens. A Cancel there
                    ' leaves this file complete on disk.
                    sw.Flush()
                    sw.Close()
                End If
                ' Cancelling here exits after any delivery file has been written but before the
                ' UPDATE runs. The rows stay unmarked and are picked up again on the next
                ' generation.
                If IsFileJobProposed Then
                    SaveFileDialog1.FileName = StrFilenameJob
                    If (SaveFileDialog1.ShowDialog() = DialogResult.Cancel) Then
                        Exit Sub
                    End If
                    Dim sw As New System.IO.StreamWriter(SaveFileDialog1.FileName)
                    Dim k As Integer
                    For k = 0 To dtfile.Rows.Count - 1
                        Dim CheckNull() As String
                        ' Jobbing lines use the same two exchange code lists and line layout as
                        ' delivery, with the jobbing code in the second field.
                        CheckNull = FirstTitle.Split(",")
                        If Trim(dtfile.Rows(k).Item("CJOBBINGPROPOSEDBROKCODE")) <> "" Then
                            Dim i As Integer
                            For i = 0 To CheckNull.Length - 1
                                mcoutput = dtfile.Rows(k).Item("CTERMINALID") & ","
                                mcoutput = mcoutput & Trim(dtfile.Rows(k).Item("CJOBBINGPROPOSEDBROKCODE")) & ","
                                mcoutput += "BSE,"
                                mcoutput += CheckNull(i) & ","
                                mcoutput += DateAdd(DateInterval.Day, -1, Now.Date).ToString("dd/MM/yyyy") & ","
                                mcoutput += "0,"
                                sw.WriteLine(mcoutput)
                            Next
                            CheckNull = SecondTitle.Split(",")
                            Dim j As Integer
                            For j = 0 To CheckNull.Length - 1
                                mcoutput = dtfile.Rows(k).Item("CTERMINALID") & ","
                                mcoutput = mcoutput & Trim(dtfile.Rows(k).Item("CJOBBINGPROPOSEDBROKCODE")) & ","
                                mcoutput += "NSE,"
                                mcoutput += CheckNull(j) & ","
                                mcoutput += DateAdd(DateInterval.Day, -1, Now.Date).ToString("dd/MM/yyyy") & ","
                                mcoutput += "0,"
                                sw.WriteLine(mcoutput)
                            Next
                        End If
                    Next
                    sw.Flush()
                    sw.Close()
                End If

                ' Uses the same filter as the file query, so a client's pending request is not
                ' marked with its passed one.
                ' Matching rows get cFileGenerated = 'Y' and today's date with no time.
                gcCommand = ""
                gcCommand = gcCommand + "   Update tblstockbrokcldetails"
                gcCommand = gcCommand + "      Set cFileGenerated = 'Y',dpostdate = Trunc(Sysdate)"
                gcCommand = gcCommand + "    Where cStatusFlag = 'Y'"
                gcCommand = gcCommand + "      and Nvl(cFileGenerated, 'N') <> 'Y'"
                gcCommand = gcCommand + "      and ncommonclientnumber in"
                gcCommand = gcCommand + "          (Select Tblldcldetails.ncommonclientnumber from Tblldcldetails)"
                ' LD_Execute is given only the SQL text, not the credentials that LD_DataTable
                ' receives. Its result is checked only when it has at least two characters, so a
                ' shorter result falls through to the success message.
                mcoutput = LD_Execute(gcCommand)
                If mcoutput.Length >= 2 Then
                    If mcoutput.Substring(0, 2) <> "99" Then
                        Global.DevExpress.XtraEditors.XtraMessageBox.Show(mcoutput.Substring(2), Me.Text)
                        Return
                    End If
                End If
                ' This message also appears when no approved rows existed and no file was written.
                ' In that case the UPDATE matches nothing.
                Global.DevExpress.XtraEditors.XtraMessageBox.Show("File Generated Succefully")
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Colours each row whose STATUS is Pending with a vertical gradient from red to light yellow,
    ''' using black text.
    ''' </summary>
    Private Sub grvwMain_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles grvwMain.RowStyle
        Try
            ' Negative handles belong to non-data rows such as group rows, which have no STATUS
            ' cell to read.
            If e.RowHandle < 0 Then Exit Sub
            ' GetRowCellValue returns an Object, so this is a late-bound comparison. Under Option
            ' Compare Text, "pending" would match as well.
            If grvwMain.GetRowCellValue(e.RowHandle, "STATUS") = "Pending" Then
                e.Appearance.Options.UseBackColor = True
                e.Appearance.BackColor = Color.Red
                e.Appearance.BackColor2 = Color.LightYellow
                e.Appearance.ForeColor = Color.Black
                e.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
End Class

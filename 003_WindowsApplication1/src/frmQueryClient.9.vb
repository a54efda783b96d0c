' Turns order selections in the grid into exports and keeps the query form refreshed. The firm
' lookup fills itself once, the first time its handle is created. Orders are ticked through the
' Query_Order cell, either by hand, by the select-all box or from an imported text file.
' RefreshData reads those ticks back, and it is reached from the auto-refresh timer, which is
' switched on and off by its check box. Option Compare Text makes every "=" string test here
' case-insensitive, including the Select Case on control values and the empty file-name checks.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports System.Windows
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports TORVEDOR.LdcommonEvents
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraCharts
Imports CCMService.Entity
Imports System.IO

Partial Public Class frmQueryClient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set on each auto-refresh tick to the time of that refresh, as HH:mm:ss.
    ''' </summary>
    Private mStrtimeLastrefreshed As String
    Private Delegate Sub DisableDelegate()

    ''' <summary>
    ''' One F1 handler serves four controls. It reads their Value late-bound, so a sender without a
    ''' Value member throws and lands in ExceptionHandle.
    ''' </summary>
    Private Sub ChkDetailSelection_KeyDown(sender As Object, e As KeyEventArgs) Handles nchkEntireBranch.KeyDown, cboStyleFormats.KeyDown, cboExport.KeyDown, ChkDetailSelection.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' Values "0" to "5" each open their own topic in QueryOrder.chm in the startup
                ' folder; any other value opens no help.
                Select Case sender.Value
                    Case "0"
                        Help.ShowHelp(Me, Application.StartupPath & "\QueryOrder.chm", HelpNavigator.TopicId, "79493")
                    Case "2"
                        Help.ShowHelp(Me, Application.StartupPath & "\QueryOrder.chm", HelpNavigator.TopicId, "79494")
                    Case "1"
                        Help.ShowHelp(Me, Application.StartupPath & "\QueryOrder.chm", HelpNavigator.TopicId, "79495")
                    Case "3"
                        Help.ShowHelp(Me, Application.StartupPath & "\QueryOrder.chm", HelpNavigator.TopicId, "79498")
                    Case "4"
                        Help.ShowHelp(Me, Application.StartupPath & "\QueryOrder.chm", HelpNavigator.TopicId, "79496")
                    Case "5"
                        Help.ShowHelp(Me, Application.StartupPath & "\QueryOrder.chm", HelpNavigator.TopicId, "79497")
                End Select
            End If
        Catch ex As Exception
            ExceptionHandle(ex, Me)
        End Try
    End Sub

    Private Sub ChkSelectAll_CheckStateChanged(sender As Object, e As EventArgs) Handles nchkSelectAll.CheckStateChanged
        Try
            ' RowCount counts only the rows the view currently shows, so filtered-out rows are
            ' never ticked or cleared.
            If grVwSelect.RowCount = 0 Then
                If nchkSelectAll.Checked Then
                    Dim dr As DialogResult = XtraMessageBox.Show("No Data to select...", "Infinity - " & Me.Text, MessageBoxButtons.OK)
                    ' Unchecking raises this handler again, but with Checked now False the inner
                    ' branch is skipped, so the box simply reverts.
                    nchkSelectAll.Checked = False
                End If
            Else
                If nchkSelectAll.CheckState = CheckState.Checked Then
                    For i As Integer = 0 To grVwSelect.RowCount - 1
                        grVwSelect.SetRowCellValue(i, "Query_Order", 1)
                    Next i
                Else
                    For i As Integer = 0 To grVwSelect.RowCount - 1
                        grVwSelect.SetRowCellValue(i, "Query_Order", 0)
                    Next i
                End If
            End If
        Catch ex As Exception
            ExceptionHandle(ex, Me)
        End Try
    End Sub

    Private Sub leldfirmname_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldfirmname.HandleCreated
        Dim apstr As String = ""
        Dim dsresult As String = ""
        Try
            ' The data source is loaded only once; later handle re-creations find it set and leave
            ' the lookup as it is.
            If leldfirmname.Properties.DataSource Is Nothing Then

                ' The aliases Company_Code and Company_Name must match the lookup columns,
                ' DisplayMember and ValueMember set below.
                apstr += " Select a.firmcode as Company_Code,a.firmname as Company_Name "
                apstr += " from MFIRM A  "
                ' Only for data source 1 is the query extended with a random-number condition,
                ' logged in plain form, then encrypted before GetInfo runs it.
                If Common.GstrDataSource = 1 Then
                    Common.GstrRandomNumber = Rnd()
                    apstr = apstr & " Where A.Masters_Date < TO_DATE('" & Common.GstrRandomNumber
                    Logger.WriteLog(LogCategory.ClientLevel, "Query : " & apstr)
                    apstr = CommonCryptoEngine.EncryptSql(apstr, "68")
                    Logger.WriteLog(LogCategory.ClientLevel, "Encrypted Query : " & apstr)
                Else
                End If
                leldfirmname.Properties.DataSource = GetInfo(apstr, GstrUserid, GstrPassword, GstrServer(0), dsresult, GstrDataSource).DefaultView

                With leldfirmname.Properties
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .ShowPopupShadow = False
                    ' Columns are added only when the lookup has none, so designer-defined columns
                    ' are kept; either way a Company_Code column must exist for the line that
                    ' hides it.
                    If .Columns.Count = 0 Then
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Company_Name", 20, "Company Name"))
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Company_Code", 10, "Company Code"))

                    Else
                    End If
                    .DisplayMember = "Company_Name"
                    .ValueMember = "Company_Code"
                    .Columns("Company_Code").Visible = False

                End With

            Else
            End If

        Catch ex As Exception
            ExceptionHandle(ex, Me)
        End Try
    End Sub

    Private Sub cmdImportFieldList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportFieldList.Click
        Dim strstrProd As String = ""
        Dim tr_streamreader As System.IO.StreamReader
        Dim line As String = ""
        Try
            ' Import does nothing when the grid is empty, because there is no row to match.
            If grVwSelect.RowCount > 0 Then
                If frmMenu.Cmdlg.ShowDialog = DialogResult.OK Then

                    If frmMenu.Cmdlg.FileName = "" Then
                        Exit Sub
                    End If
                    strstrProd = frmMenu.Cmdlg.FileName

                    Dim m_intrecno As Integer = 0
                    Dim m_strorder As String = ""
                    Dim strinvalidorders As String = ""
                    If System.IO.File.Exists(strstrProd) Then


                        tr_streamreader = System.IO.File.OpenText(strstrProd)

                        ' Each line is trimmed and looked up in Order_No; a match ticks that row.
                        ' For example, lines "A1" and "ZZ" with only A1 in the grid tick A1 and
                        ' report "These Orders are invalid : ZZ, ".
                        Do

                            line = tr_streamreader.ReadLine
                            ' The loop ends here on end of file; the Loop While test never decides
                            ' it.
                            If line Is Nothing Then Exit Do


                            m_strorder = line.Trim
                            m_intrecno = grVwSelect.LocateByValue("Order_No", m_strorder)
                            If m_intrecno >= 0 Then
                                grVwSelect.SetRowCellValue(m_intrecno, "Query_Order", 1)
                            Else
                                strinvalidorders = strinvalidorders + m_strorder + ", "
                            End If
                        Loop While line IsNot Nothing
                        tr_streamreader.Close()
                        If Trim(strinvalidorders) <> "" Then
                            XtraMessageBox.Show("These Orders are invalid : " + strinvalidorders, Me.Text)
                        End If

                    End If
                End If
            End If
        Finally
            frmMenu.Cmdlg.Dispose()
        End Try

    End Sub

    Private Sub ChkAutoRefresh_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkAutoRefresh.CheckStateChanged
        Try
            If ChkAutoRefresh.Checked = True Then
                TimerAutorefresh.Enabled = True
                SpneMinutes.Enabled = True
                ' The spin value is minutes, converted to milliseconds: 5 gives 5 * 60000 =
                ' 300000.
                TimerAutorefresh.Interval = SpneMinutes.Text * 60000
                cmdRefresh.Enabled = False
                cmdExport.Enabled = False
            Else
                TimerAutorefresh.Enabled = False
                ' Turning auto refresh off also stops the background timer and gives back the
                ' manual Refresh and Export buttons.
                TimerBackGroundRefresh.Enabled = False
                SpneMinutes.Enabled = False
                cmdRefresh.Enabled = True
                cmdExport.Enabled = True
            End If

        Catch ex As Exception
            ExceptionHandle(ex, Me)
        End Try
    End Sub

    Private Sub TimerAutorefresh_Tick(sender As Object, e As EventArgs) Handles TimerAutorefresh.Tick
        Try

            ' The timer is paused while the refresh runs so ticks cannot pile up. It is re-armed
            ' afterwards with the current spin value, so a changed interval takes effect from the
            ' next cycle.
            TimerAutorefresh.Enabled = False
            mStrtimeLastrefreshed = TimeOfDay.ToString("HH:mm:ss")
            LblLAstrefreshOn.Text = "Last refreshed On : " & TimeOfDay
            WaitForm.Instance("Refreshing Data...") = True
            DisabledelegateCall()
            RefreshData(True)
            WaitForm.Instance("Refreshing Data...") = False
            TimerAutorefresh.Enabled = True
            TimerAutorefresh.Interval = SpneMinutes.Text * 60000

        Catch ex As Exception
            ExceptionHandle(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' On the selection tab, ticked orders are written to a text file and saved where the user
    ''' picks. On the other tab the detail grid is exported. True selects UNNewFormat and False
    ''' selects NEWFORMAT, below the size threshold.
    ''' </summary>
    Private Sub RefreshData(ByRef p_booRefresh As Boolean)
        Dim dt As DataTable
        Dim apbtnDelCode As String
        Dim objstreamwriter As StreamWriter
        Dim apSaveFile, apExcelpath As String
        Try
            If TabControl.SelectedTabPageIndex = 0 Then
                Dim strarray As Object = Nothing
                dt = TryCast(grVwSelect.DataSource, DataView).ToTable
                ' A row counts as selected only when its Query_Order value equals the Decimal 1,
                ' since Equals compares both type and value.
                strarray = (From row In dt.Rows.Cast(Of Object)() Where row.Item("Query_Order").Equals(1D) Select (row)).ToArray
                If strarray.Length = 0 Then
                    Dim dr As DialogResult = Gprocshowmessage("Please Select Order(s)...", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    grVwSelect.Focus()
                    Exit Sub
                Else
                End If

                ' The time part uses dots because colons are not allowed in Windows file names.
                apSaveFile = "ClientLevel_" & Now.ToString("dd-MMM-yyyy HH.mm.ss") & ".txt"

                apbtnDelCode = ""
                apExcelpath = ""
                apbtnDelCode = GstrDefaultDirectory & "\" & apSaveFile
                ' The order list is first written to the default directory, overwriting any file
                ' of that name, one trimmed Order_No per line.
                objstreamwriter = New StreamWriter(apbtnDelCode, False, System.Text.Encoding.Default)
                For Each row In strarray
                    objstreamwriter.WriteLine(row.Item("Order_No").ToString().Trim())
                Next
                objstreamwriter.Close()
                With frmMenu
                    .Cmdlg.Title = "Save as"
                    .Cmdlg.InitialDirectory = GstrDefaultDirectory
                    .Cmdlg.FileName = apSaveFile
                    .Cmdlg.CheckFileExists = False
                    .Cmdlg.CheckPathExists = True
                    Dim dResult As DialogResult = .Cmdlg.ShowDialog()
                    ' Cancelling here still leaves the file in the default directory, and no
                    ' success message is shown.
                    If dResult <> DialogResult.OK Then
                        Exit Sub
                    End If
                End With

                If frmMenu.Cmdlg.FileName = "" Then
                    Exit Sub
                End If
                apExcelpath = frmMenu.Cmdlg.FileName

                ' Copying is skipped when the chosen path is the file already written. File.Copy
                ' does not overwrite, so an existing target throws and is reported by
                ' ExceptionHandle.
                If Not String.Equals(Path.GetFullPath(apbtnDelCode), Path.GetFullPath(apExcelpath), StringComparison.OrdinalIgnoreCase) Then
                    File.Copy(apbtnDelCode, apExcelpath)
                End If

                Dim dr2 As DialogResult = XtraMessageBox.Show(Me, "Recor(s) Exported successfully...", "Infinity - " & Me.Text, MessageBoxButtons.OK)
            Else
                ' Grids with more than 60000 rows go through ExportAllData with the QUER00008
                ' message instead of the format routines.
                If grvwAllDetails.RowCount > 60000 Then
                    Dim StrMessage As String = ""
                    StrMessage = ReturnMessage("QUER00008")


                    ExportAllData(grvwAllDetails, StrMessage, "")
                    XtraMessageBox.Show(Me, "Recor(s) Exported successfully...", "Infinity - " & Me.Text, MessageBoxButtons.OK)
                Else
                    If p_booRefresh Then
                        UNNewFormat(grvwAllDetails, Me, True, Nothing, Nothing)
                    Else
                        NEWFORMAT(grvwAllDetails, Me, True, Nothing, Nothing, False, False, False)
                    End If

                End If
            End If
        Catch ex As Exception
            ExceptionHandle(ex, Me)
        End Try
    End Sub

End Class

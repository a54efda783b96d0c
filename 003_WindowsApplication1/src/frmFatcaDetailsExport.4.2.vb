' Lets the user tick clients in the FATCA grid, writes their codes to a tilde-delimited list file,
' and passes that file to a stored procedure that produces the export. The resulting file is then
' fetched over FTP to a path the user picks in the shared frmMenu.Cmdlg dialog. The Select column,
' selectcount and pcThreadMsg are shared by the handlers: the firm lookup fills when its handle is
' created, changing the firm or the select-all box rewrites Select, and toolbar item 1 runs the
' export. setTreadgrid handles a result left in pcThreadMsg by mThreadExport. Option Compare Text
' makes every plain string comparison here case-insensitive.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Threading
Imports DevExpress.XtraEditors.Controls
Partial Public Class frmFatcaDetailsExport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs the whole XML export: validate, write the client list, send it with Ftptransfer, call
    ''' ZENSATRO.sp_exportfatcadetails, then download and delete the file it reports. Every early
    ''' Exit Sub still passes through the outer Finally.
    ''' </summary>
    Public Sub frmexportXMLREPORT()
        Dim lcRecord As String
        Dim ljFileExported As Boolean
        Dim lcClientCount As String
        Dim loFile As System.IO.StreamWriter
        Dim lcExportFullFilePath As String
        Dim lcMsg As String
        Dim lnPosi As Integer
        Dim lnLen As Integer
        Dim lcFINEXPMsg As String
        Dim lcFileName As String
        Dim lcScanvariable As ArrayList
        Dim lcPostingvariable As ArrayList
        Dim lcSql As String
        Dim Cmdlg As OpenFileDialog
        Try

            lcClientCount = ""
            ' The timestamp holds only day, four-digit year, 12-hour hour and seconds, in that
            ' order.
            lcFileName = "FATCAClientList" & DateAndTime.Now.ToString("ddyyyyhhss") & ".csv"
            lcExportFullFilePath = ""
            ljFileExported = False
            lcMsg = String.Empty
            lcScanvariable = New ArrayList
            lcPostingvariable = New ArrayList
            lcSql = String.Empty

            ' The writer is opened before any check, with append False, so an existing file of the
            ' same name is overwritten.
            loFile = New System.IO.StreamWriter(gcLocalOutPutFolder & "/" & lcFileName, False, System.Text.Encoding.Default)

            ' Commits a checkbox edit still open in the grid, so the Select values read below
            ' include the user's last click.
            grvwFatcaExport.CloseEditor()
            grvwFatcaExport.ValidateEditor()

            ' Row handles 0 to RowCount-1 cover only visible rows, so filters are cleared first to
            ' let both loops see every client.
            If grvwFatcaExport.FilteredColumnsCount > 0 Then
                grvwFatcaExport.ClearColumnsFilter()
            End If

            ' Export goes ahead only when a firm is chosen or chkpoagurdian is ticked.
            If Not (Not (lefirm.EditValue = "") OrElse chkpoagurdian.Checked = True) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No Firm Selected", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            If grvwFatcaExport.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No Record Selected", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            With grvwFatcaExport
                Dim lcInt_focusedrowindex As Integer = grvwFatcaExport.FocusedRowHandle

                ' selectcount is a form field, reset here so the count starts fresh on each run.
                selectcount = 0
                For lnCtr As Integer = 0 To grvwFatcaExport.RowCount - 1 Step 1

                    ' This test passes for Checked and Unchecked alike, so rows are counted unless
                    ' chkselectall is indeterminate.
                    If Me.chkselectall.CheckState = CheckState.Checked Or Me.chkselectall.CheckState = CheckState.Unchecked Then
                        ' chkselectedclient turns True at the first selected row and is set False
                        ' only while none has been seen, so it ends True when at least one row has
                        ' Select = 1.
                        If grvwFatcaExport.GetRowCellValue(lnCtr, "Select") = 1 Then
                            chkselectedclient.Checked = True
                            selectcount += 1

                        Else
                            If selectcount = 0 Then
                                chkselectedclient.Checked = False
                            End If
                        End If
                    End If
                Next
            End With

            ' Shows the number of ticked rows; it is reset to 0 after the export finishes, fails
            ' or is declined.
            Me.lblcount.Text = selectcount

            If selectcount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No Record Selected", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            With grvwFatcaExport
                Dim lcInt_focusedrowindex As Integer = grvwFatcaExport.FocusedRowHandle

                For lnCtr As Integer = 0 To .RowCount - 1 Step 1

                    If grvwFatcaExport.GetRowCellValue(lnCtr, "Select") = 1 Then
                        lcRecord = ""

                        ' Each selected client becomes one line such as "A1~I~" for code A1 and
                        ' type I, each field followed by a tilde.
                        lcRecord &= .GetRowCellValue(lnCtr, "Client Code").ToString & "~"
                        lcRecord &= .GetRowCellValue(lnCtr, "CTYPE").ToString & "~"

                        loFile.WriteLine(lcRecord.ToString())
                    End If
                Next
            End With
            ' The closing "99~" line follows the client lines, and the file is closed so it is
            ' complete before Ftptransfer reads it.
            loFile.WriteLine("99~")
            loFile.Close()

            ' A False result from Ftptransfer stops the export before the user is asked to
            ' confirm.
            If Ftptransfer(gcLocalOutPutFolder, lcFileName) = False Then
                Exit Sub
            End If

            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Export", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                With lcScanvariable
                    ' Each parameter is name¥direction¥type¥value; oresult is the only O entry and
                    ' carries no value.
                    .Add("oresult¥O¥C¥")
                    ' Because a zero selectcount ends the method earlier, chkselectedclient is
                    ' always checked here and 1 is passed.
                    .Add("inClientselection¥I¥N¥" & IIf(Me.chkselectedclient.Checked = True, 1, 0))
                    .Add("icImportFile¥I¥C¥" & lcFileName)
                    .Add("icFiledirectory¥I¥C¥" & gcOutputfolder)
                    .Add("icSecuritiesFile¥I¥C¥")
                    ' The dates go as the editors' display text, so they are empty when
                    ' chkEditEntireDt has cleared them.
                    .Add("icfromdate¥I¥C¥" & dteditStartOpening.Text)
                    .Add("ictodate¥I¥C¥" & dteditEndOpening.Text)
                    .Add("inselectall¥I¥C¥0")
                    .Add("icentitytype¥I¥C¥" & Me.leEntityType.EditValue.ToString.Trim)
                    .Add("icreporttype¥I¥C¥" & Me.leReportType.EditValue.ToString.Trim)

                End With
                ' lcSql1 is appended to, not assigned, and the query is joined to the name
                ' FailTrades with the same ¥ separator as the parameters.
                lcSql1 = lcSql1 + "select tbltempfatcaerror.cclientcode as ""Client Code"", tbltempfatcaerror.cerrordesc as ""Status"", tbltempfatcaerror.cFirmnumber as ""Firmnumber"", tbltempfatcaerror.cexchange as ""Segment"""
                lcSql1 = lcSql1 + "from tbltempfatcaerror¥FailTrades"
                lcPostingvariable.Add(lcSql1)

                Try
                    ' A Nothing data set stops the export with "No Data Found" and skips the reset
                    ' below.
                    loDataSet = LD_ExecProcedureTemp("ZENSATRO.sp_exportfatcadetails", lcScanvariable, 1, lcPostingvariable, lcResult)
                    If loDataSet Is Nothing Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("No Data Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If

                    pThreadData = loDataSet

                    pcThreadMsg = lcResult

                    ' Only a status starting with "99" leads to the download; any other result
                    ' goes straight to the reset.
                    If UCase(Mid(pcThreadMsg, 1, 2)) = "99" Then

                        Me.grvConTempTable.DataSource = pThreadData.Tables(0)
                        ' Substring(2) drops the two-digit status, so "99Done$/out/a.xml" first
                        ' shows "Done$/out/a.xml".
                        DevExpress.XtraEditors.XtraMessageBox.Show(Trim(lcResult.Substring(2)), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

                        ' With a "$", Mid from position 3 up to the "$" gives the message: in
                        ' "99Done$/out/a.xml" the "$" is at 7, so Mid(s, 3, 4) shows "Done".
                        If InStr(pcThreadMsg, "$") > 0 Then

                            DevExpress.XtraEditors.XtraMessageBox.Show(Me, Trim(Mid(pcThreadMsg, 3, InStr(pcThreadMsg, "$") - 3)), "ZENSATRO - " & Me.Text)

                            lnPosi = InStr(pcThreadMsg, "$")
                            lnLen = InStr(lnPosi + 1, pcThreadMsg, "$") - lnPosi

                            ' Everything after the first "$" is taken as the server path, here
                            ' "/out/a.xml"; a second "$" would stay in the path.
                            lcExportFullFilePath = Trim(Mid(pcThreadMsg, lnPosi + 1))

                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show(Me, CStr(pcThreadMsg), "ZENSATRO - " & Me.Text)
                        End If

                        ' The dialog belongs to frmMenu and is shared; CheckFileExists False lets
                        ' the user type a new target name.
                        Cmdlg = frmMenu.Cmdlg
                        Cmdlg.Title = "FATCA File Export"
                        Cmdlg.InitialDirectory = gcLocalOutPutFolder
                        Cmdlg.FileName = lcExportFullFilePath
                        Cmdlg.CheckFileExists = False
                        Cmdlg.CheckPathExists = True
                        ' Cancelling leaves before the reset below, so the label, selectcount and
                        ' grid state stay as they are.
                        If Cmdlg.ShowDialog() <> DialogResult.OK Then Exit Sub
                        Cmdlg = Nothing

                        If frmMenu.Cmdlg.FileName = "" Then Exit Sub

                        Dim lcFilename_Output = frmMenu.Cmdlg.SafeFileName

                        ' The FTP source is lcfthostname followed by the server path from the
                        ' message.
                        pcSourceFile = lcfthostname + lcExportFullFilePath
                        pcTargetFile = frmMenu.Cmdlg.FileName

                        If lcFilename_Output = "" Then
                            Exit Sub
                        End If

                        ' When source and target differ, ignoring case, the file is downloaded and
                        ' then deleted on the server; otherwise neither happens, though the
                        ' "Saved" message still appears.
                        If UCase(pcSourceFile) <> UCase(pcTargetFile) Then

                            FtpDownloadExpFile(pcSourceFile, pcTargetFile)
                            FTPDeleteFile(pcSourceFile)
                            ljFileExported = True
                        End If

                        lcFINEXPMsg = "File " + pcSourceFile + " Saved in " + pcTargetFile

                        DevExpress.XtraEditors.XtraMessageBox.Show(Me, lcFINEXPMsg, "ZENSATRO - " & Me.Text)

                    End If

                    ' Resets the selection count and makes both grids read-only after the export.
                    Me.lblcount.Text = "0"
                    selectcount = 0
                    ClearDataAfterExport()
                    grvwTempTable.OptionsBehavior.Editable = False
                    grvwFatcaExport.OptionsBehavior.Editable = False
                    grvwTempTable.OptionsView.ShowGroupPanel = False
                Catch ex As Exception
                    ' Failures from the procedure, dialog or download are stored here and are
                    ' shown to the user.
                    pcThreadErrmsg = ex.Message
                    Me.lblcount.Text = "0"
                    selectcount = 0
                    Call CatchOperations(ex, Me)
                End Try
            Else
                Me.lblcount.Text = "0"
                selectcount = 0
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        Finally
            ' Closing again after the normal Close is harmless; this covers the early exits and
            ' exceptions that leave the writer open.
            If loFile IsNot Nothing Then loFile.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Handles the result of the threaded export: it stops mThreadExport, parses pcThreadMsg, then
    ''' asks for a target and downloads. mThreadExport must be set when this is called, or Abort
    ''' fails, and no Try block catches it here.
    ''' </summary>
    Private Sub setTreadgrid()
        Dim ljFileExported As Boolean = False
        mThreadExport.Abort()
        mThreadExport = Nothing
        Dim lnPosi As Integer
        Dim lnLen As Integer
        Dim lcFINEXPMsg As String = ""
        Dim lcFileName As String = ""
        Dim lcFIlename_Output
        Dim lcAlertMessage As String = ""
        Dim lnOutputFilePath As Integer = 0
        Dim lcInputFilePath As String = ""
        Dim Cmdlg As OpenFileDialog

        ' The message is "99" + text + "$" + file name + "$" + a number; any other prefix is just
        ' shown.
        If UCase(Mid(pcThreadMsg, 1, 2)) = "99" Then
            If InStr(pcThreadMsg, "$") > 0 Then

                DevExpress.XtraEditors.XtraMessageBox.Show(Me, Trim(Mid(pcThreadMsg, 3, InStr(pcThreadMsg, "$") - 3)), "ZENSATRO - " & Me.Text)

                ' For "99Done$/out/a.xml$1" the first "$" is at 7 and the second at 18, so lnLen
                ' is 11 and Mid(s, 8, 10) gives "/out/a.xml".
                lnPosi = InStr(pcThreadMsg, "$")
                lnLen = InStr(lnPosi + 1, pcThreadMsg, "$") - lnPosi
                lcFileName = Trim(Mid(pcThreadMsg, lnPosi + 1, lnLen - 1))
                ' Val reads the text after the second "$", giving 1 in the example. Without a
                ' second "$", InStr returns 0, lnLen turns negative and Mid throws.
                lnOutputFilePath = CInt(Val(Trim(Mid(pcThreadMsg, lnPosi + lnLen + 1))))

            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, CStr(pcThreadMsg), "ZENSATRO - " & Me.Text)
            End If
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, Trim(pcThreadMsg), "ZENSATRO - " & Me.Text)
        End If

        ' The dialog opens even when the status was not "99"; lcFileName is then empty.
        Cmdlg = frmMenu.Cmdlg
        Cmdlg.Title = "FATCA File Export"
        Cmdlg.InitialDirectory = gcLocalOutPutFolder
        Cmdlg.FileName = lcFileName
        Cmdlg.CheckFileExists = False
        Cmdlg.CheckPathExists = True
        If Cmdlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        Cmdlg = Nothing

        If frmMenu.Cmdlg.FileName = "" Then Exit Sub

        lcFIlename_Output = frmMenu.Cmdlg.SafeFileName

        pcSourceFile = lcfthostname + lcFileName
        pcTargetFile = frmMenu.Cmdlg.FileName

        If lcFIlename_Output = "" Then
            Exit Sub
        End If

        ' Same rule as the export: download and delete on the server only when source and target
        ' differ, ignoring case.
        If UCase(pcSourceFile) <> UCase(pcTargetFile) Then

            FtpDownloadExpFile(pcSourceFile, pcTargetFile)
            FTPDeleteFile(pcSourceFile)
            ljFileExported = True
        End If

        lcFINEXPMsg = "File " + pcSourceFile + " Saved in " + pcTargetFile

        DevExpress.XtraEditors.XtraMessageBox.Show(Me, lcFINEXPMsg, "ZENSATRO - " & Me.Text)
        ' Clears the export grid once the file has been saved.
        grvConFatcaExport.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Toolbar items are told apart by ImageIndex: 0 refresh, 1 export, 2 Excel, 3 exit; any other
    ''' index does nothing.
    ''' </summary>
    Private Sub BarManagerFatcaExp_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerFatcaExp.ItemClick
        Try
            Select Case e.Item.ImageIndex

                Case 0 : Call frmrefresh()
                Case 1
                    ' The checkbox chooses between the stored-procedure XML export and frmexport.
                    If chkFATCAxmlExport.Checked = True Then
                        Call frmexportXMLREPORT()
                    Else
                        Call frmexport()
                    End If

                Case 2
                    If grvwFatcaExport.RowCount = 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Please Select Record", Me.Text)
                        Exit Sub
                    End If
                    Call frmexcel()

                Case 3 : Call frmexit()

            End Select

        Catch ex As Exception
            Call CatchOperations(ex, Me)

        End Try

    End Sub
    ''' <summary>
    ''' A firm change unticks select-all, which, when it was ticked, fires its handler and sets
    ''' Select to 0 in every row; the result grid is emptied.
    ''' </summary>
    Private Sub lefirm_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles lefirm.EditValueChanging
        Try
            Me.chkselectall.CheckState = CheckState.Unchecked
            grvConTempTable.DataSource = Nothing
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub lefirm_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefirm.HandleCreated
        Try
            Me.lefirm.Visible = True
            Dim lcsql As String = ""
            Dim lcErrMsg As String = ""
            With Me.lefirm

                ' The DataSource check keeps the firm list from loading again when the handle is
                ' recreated.
                If .Properties.DataSource Is Nothing Then
                    lcsql = lcsql & "Select  ldbo.tblfirmcreation.CFIRMNAME as ""CFIRMNAME"" ,ldbo.tblfirmcreation.CUSERFIRMCODE as ""cfirmnumber"" from ldbo.tblfirmcreation@cmldlink "
                    lcsql = lcsql & "order by ldbo.tblfirmcreation.CFIRMNAME "

                    .Properties.DataSource = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcErrMsg).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                    ' With the drop-down never shown and AutoComplete search, the user picks a
                    ' firm by typing its name.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New LookUpColumnInfo("CFIRMNAME", 20, "Firm Name"))
                    .Properties.Columns.Add(New LookUpColumnInfo("cfirmnumber", 10, "Firm Code"))
                    .Properties.DisplayMember = "CFIRMNAME"
                    ' The shown name maps to the hidden firm code, which becomes EditValue and is
                    ' tested before export.
                    .Properties.ValueMember = "cfirmnumber"
                    .Properties.Columns("cfirmnumber").Visible = False
                End If
            End With

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grvwFatcaExport_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwFatcaExport.GotFocus
        Try
            ' DefaultFont is static, so this sets the default font for DevExpress appearances
            ' across the application, not just this grid.
            DevExpress.Utils.AppearanceObject.DefaultFont = New Font("Bookman Old Style", 7.8)

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grvwTempTable_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwTempTable.GotFocus
        Try
            DevExpress.Utils.AppearanceObject.DefaultFont = New Font("Bookman Old Style", 7.8)

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub chkselectall_CheckedChanged(sender As Object, e As EventArgs) Handles chkselectall.CheckedChanged
        '----------------------------------------------------------------------------------------------
        'Purpose    : Select All Clients
        '----------------------------------------------------------------------------------------------
        Try
            ' With no rows the box is forced back off; that change fires this handler again
            ' unchecked, which shows no message and exits.
            If grvwFatcaExport.RowCount = 0 Then
                If chkselectall.Checked Then DevExpress.XtraEditors.XtraMessageBox.Show("No Record Selected", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                chkselectall.Checked = False
                Exit Sub
            End If
            If chkselectall.CheckState = CheckState.Checked Then
                ' The wait form opens only when ticking but is closed after either branch.
                WaitForm.Instance("Loading...", True) = True

                For lnRowHandle As Integer = 0 To grvwFatcaExport.RowCount - 1
                    grvwFatcaExport.SetRowCellValue(lnRowHandle, "Select", 1)
                Next

            Else
                For lnRowHandle As Integer = 0 To grvwFatcaExport.RowCount - 1
                    grvwFatcaExport.SetRowCellValue(lnRowHandle, "Select", 0)

                Next

            End If
            WaitForm.Instance("Loading...", True) = False


        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an extra SQL condition on pcDateCol from the two date editors. An empty editor gives
    ''' an empty string, so no date filter is added.
    ''' </summary>
    Private Function GetDateCondn(ByVal pcDateCol As String) As String
        Dim lcAddlCondn As String

        Try
            lcAddlCondn = String.Empty

            If dteditStartOpening.Text.Trim.Equals(String.Empty) Or dteditEndOpening.Text.Trim.Equals(String.Empty) Then
                GetDateCondn = lcAddlCondn
                Exit Function
            End If

            ' CompareTo compares only the Date parts, so times in the editors do not affect the
            ' choice between "=" and a range.
            If dteditStartOpening.DateTime.Date.CompareTo(dteditEndOpening.DateTime.Date).Equals(0) Then
                ' The to_date mask expects dd/MM/yyyy, so each Date is written in that form. Equal
                ' dates use "="; otherwise both ends of the range are
                ' inclusive.
                lcAddlCondn = " and " + pcDateCol + " = to_date('" + dteditStartOpening.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) + "','dd/MM/yyyy') "
            Else
                lcAddlCondn = " and " + pcDateCol + " >= to_date('" + dteditStartOpening.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) + "','dd/MM/yyyy') " _
                            + " and " + pcDateCol + " <=to_date('" + dteditEndOpening.DateTime.Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) + "','dd/MM/yyyy') "
            End If

            ' If an exception is caught instead, the function returns Nothing rather than an empty
            ' string.
            GetDateCondn = lcAddlCondn

        Catch ex As Exception
            Call CatchOperations(ex, Me)

        End Try
    End Function

    ''' <summary>
    ''' Ticking disables both date editors; either way both are cleared, so GetDateCondn adds no
    ''' filter and the procedure gets empty dates until new ones are entered.
    ''' </summary>
    Private Sub chkEditEntireDt_CheckedChanged(sender As Object, e As EventArgs) Handles chkEditEntireDt.CheckedChanged
        Try
            dteditStartOpening.Enabled = Not chkEditEntireDt.Checked
            dteditEndOpening.Enabled = Not chkEditEntireDt.Checked
            dteditStartOpening.Text = String.Empty
            dteditEndOpening.Text = String.Empty

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
End Class

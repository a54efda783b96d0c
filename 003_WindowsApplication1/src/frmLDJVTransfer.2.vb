' Lets the user tick clients whose JV charges are not yet transferred, then writes a two-line
' journal voucher file for each client and firm, uploads it over FTP and runs a stored procedure
' to import it. Refresh loads the candidate clients into moClientTransmit, which is bound to
' grVwTransmit. The per-row tick and the select-all box both write CCHK1, STATUS and TDATE
' straight into that table. Save walks the ticked rows, reads each client's firm rows, the next
' voucher number and the import directory, builds and sends the file, and calls the procedure,
' then reruns Refresh. Option Compare Text makes this file's string comparisons case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.Utils
Imports Oracle.ManagedDataAccess.Client
Imports System.IO

Public Class frmLDJVTransfer
    Private moLdconn As New LDconnection
    Private moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' FormClosing cancels every close while this is False, and only cmdExit sets it to True, so
    ''' Exit is the only way this form closes.
    ''' </summary>
    Private mbFormClose As Boolean
    ''' <summary>
    ''' moClientTransmit holds the rows Refresh loads. The grid shows its DefaultView, and the tick
    ''' handlers edit its rows directly.
    ''' </summary>
    Private moClientTransmit, moCDSL, moNSDL As New DataTable
    ''' <summary>
    ''' Set to "I" when Refresh loads rows and reset to "" by Clearform.
    ''' </summary>
    Private mcUact As String
    Dim lcFilename As String = "LdJVTransfer.csv"

    Public Sub New()
        ' The wait form is raised before InitializeComponent, and Load hides it as its last step,
        ' so it covers both designer setup and Load.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub nchkTransmitAll_CheckedChanged(sender As Object, e As EventArgs) Handles nchkTransmitAll.CheckedChanged
        Try
            Dim lnVri As Integer
            lnVri = 0
            ' Ticking select-all on an empty grid shows a message and unticks the box. The untick
            ' raises this event again, takes the unchecked branch and loops over zero rows.
            If grVwTransmit.RowCount = 0 AndAlso nchkTransmitAll.Checked Then
                XtraMessageBox.Show("No Details Found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                nchkTransmitAll.Checked = False
            ElseIf nchkTransmitAll.CheckState = CheckState.Unchecked Then
                For lnVri = 0 To grVwTransmit.RowCount - 1
                    ' Maps each grid row to its own DataTable row, so sorting and filtering in the
                    ' grid are followed.
                    grVwTransmit.GetDataRow(lnVri)("CCHK1") = 0
                    grVwTransmit.SetRowCellValue(lnVri, "STATUS", " ")
                    grVwTransmit.SetRowCellValue(lnVri, "TDATE", " ")
                    ' AcceptChanges after each row commits the edit at once, so moClientTransmit
                    ' never holds pending changes.
                    moClientTransmit.AcceptChanges()
                    grVwTransmit.RefreshData()
                Next
            Else
                ' Ticking sets CCHK1 to 1, marks STATUS "T" and stamps TDATE with today's date as
                ' day/month/year text on every visible row.
                For lnVri = 0 To grVwTransmit.RowCount - 1
                    grVwTransmit.GetDataRow(lnVri)("CCHK1") = 1
                    grVwTransmit.SetRowCellValue(lnVri, "STATUS", "T")
                    grVwTransmit.SetRowCellValue(lnVri, "TDATE", Format(Now, "dd/MM/yyyy"))
                    moClientTransmit.AcceptChanges()
                    grVwTransmit.RefreshData()
                Next
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            mbFormClose = True
            ' Re-enables five frmMenu items before the form closes.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnujrgJVTransfer.Enabled = True
            End With
            Me.Close()
        End If

    End Sub

    Private Sub frmLDJVTransfer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not mbFormClose Then
            e.Cancel = True
        Else
            ' Runs only on the close that cmdExit allows; every other close was cancelled above.
            SetWorkingSet()
        End If
    End Sub

    Private Sub frmLDJVTransfer_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' KeyPreview, set in Load, lets these keys reach the form even when a grid cell has
            ' focus. Esc asks before clearing, Ctrl+R, Ctrl+S and Ctrl+X press Refresh, Save and
            ' Exit, and F1 opens help topic 2892 from the CHM in the startup folder.
            If e.KeyCode = Keys.Escape Then
                Call Clearform()
            ElseIf e.Control Then
                If e.KeyValue = Keys.R Then
                    Me.cmdRefresh.PerformClick()
                ElseIf e.KeyValue = Keys.S Then
                    Me.cmdSave.PerformClick()
                ElseIf e.KeyValue = Keys.X Then
                    Me.cmdExit.PerformClick()
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2892")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmLDJVTransfer_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0
        Me.KeyPreview = True

        ' Select-all stays disabled and the grid read-only until Refresh finds rows.
        nchkTransmitAll.Enabled = False
        grVwTransmit.OptionsBehavior.Editable = False

        ' The tick editor stores 1 when ticked and 0 otherwise, grayed and null included. This
        ' matches the 0/1 values that the query gives CCHK1 and that Save tests.
        With RepositoryTransmit
            .ValueChecked = 1
            .ValueUnchecked = 0
            .ValueGrayed = 0
            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
            .NullText = 0
        End With
        WaitForm.Instance("Loading...") = False
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Dim lcQuery As String = ""
        Dim lcCDSLQuery As String = ""
        Try
            ' The grid is made editable before the query runs, so it stays editable even when no
            ' rows come back.
            grVwTransmit.OptionsBehavior.Editable = True
            lcQuery = ""
            ' Selects clients linked to a TBLJRGSPECIFIC row with CJVTRANSFERED 'N', client status
            ' 'T' and account type 1, 3, 5 or 7. CCHK1 starts at 0 and STATUS blank, and DISTINCT
            ' merges duplicate client rows from the join.
            lcQuery = lcQuery & "SELECT distinct TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, TBLCLMAST.CCLIENTNAME AS CCLIENTNAME , 0 AS CCHK1,' ' AS STATUS, "
            lcQuery = lcQuery & "TBLCLMAST.NCOMMONCLIENTNUMBER,TBLCLMAST.NACCOUNTTYPE, tblclmast.dtransmitdate as TDATE "
            lcQuery = lcQuery & "FROM TBLCLMAST,TBLJRGSPECIFIC "
            lcQuery = lcQuery & "where TBLCLMAST.NCOMMONCLIENTNUMBER=TBLJRGSPECIFIC.NCOMMONCLIENTNUMBER "
            lcQuery = lcQuery & "AND TBLJRGSPECIFIC.CJVTRANSFERED='N' "
            lcQuery = lcQuery & "AND TBLCLMAST.CCLIENTSTATUS='T' "
            lcQuery = lcQuery & "AND TBLCLMAST.NACCOUNTTYPE IN (1,3,5,7) "
            moClientTransmit = GetDataTable(lcQuery)
            ' The grid is unbound first, so an empty result leaves it empty while the buttons keep
            ' their current state.
            grConTransmit.DataSource = Nothing
            If moClientTransmit.Rows.Count > 0 Then
                grConTransmit.DataSource = moClientTransmit.DefaultView
                With grVwTransmit
                    ' Columns are addressed by position, so this relies on the grid's column
                    ' order. Only the third column is left editable.
                    .Columns(0).OptionsColumn.AllowEdit = False
                    .Columns(1).OptionsColumn.AllowEdit = False
                    .Columns(2).OptionsColumn.AllowEdit = True
                    .ShowFindPanel()
                End With
                mcUact = "I"
                nchkTransmitAll.Enabled = True
                ' Refresh stays disabled after a load until Clearform re-enables it. Save still
                ' calls the handler directly.
                cmdRefresh.Enabled = False
                cmdSave.Enabled = True
            Else
                XtraMessageBox.Show("No Data found", "ZENSATRO - " + Me.Text)
                Exit Sub
            End If
        Catch ex As Exception

            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub RepositoryTransmit_CheckedChanged(sender As Object, e As EventArgs) Handles RepositoryTransmit.CheckedChanged
        Try
            If grVwTransmit.FocusedRowHandle >= 0 Then
                ' The sender is the in-place CheckEdit, and its new state picks the branch. Each
                ' branch writes the same values as the matching select-all branch.
                If DirectCast(sender, CheckEdit).CheckState = CheckState.Unchecked Then
                    ' FocusedRowHandle is mapped to its DataTable row, and negative handles
                    ' are skipped.
                    grVwTransmit.GetDataRow(grVwTransmit.FocusedRowHandle)("CCHK1") = 0
                    grVwTransmit.SetRowCellValue(grVwTransmit.FocusedRowHandle, "STATUS", " ")
                    grVwTransmit.SetRowCellValue(grVwTransmit.FocusedRowHandle, "TDATE", " ")
                    moClientTransmit.AcceptChanges()
                    grVwTransmit.RefreshData()
                Else
                    grVwTransmit.GetDataRow(grVwTransmit.FocusedRowHandle)("CCHK1") = 1
                    grVwTransmit.SetRowCellValue(grVwTransmit.FocusedRowHandle, "STATUS", "T")
                    grVwTransmit.SetRowCellValue(grVwTransmit.FocusedRowHandle, "TDATE", Format(Now, "dd/MM/yyyy"))
                    moClientTransmit.AcceptChanges()
                    grVwTransmit.RefreshData()
                End If
            End If
        Catch ex As Exception

            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim lcQuery As String = ""
        Dim lcErrmsg As String = ""
        Dim lcWorkingFolder, lcFilePath, lcCCMToLDjvtransfile, lcClientFile, lcFileToBeFTPPath As String
        Dim lcjvnumber As Integer
        Dim lnCommonclientNo, lnRowCount As Integer
        Dim lcFirmNumber As String = ""
        Dim lccacforjvimport As String = ""
        Dim laArrayList As New ArrayList
        Dim lcDirectoryname As String = ""
        Dim lcOpenfile As String = ""
        Dim liVri As Integer = 0
        Dim ltJvdate As DataTable
        Dim ltLastSeriesNo As DataTable
        ' A blank first cell in row 0 stops the save before anything is read or written.
        If grVwTransmit.GetRowCellValue(0, grVwTransmit.Columns(0).FieldName) = "" Then
            XtraMessageBox.Show("Nothing to Transfer", "ZENSATRO - " + Me.Text)
            Exit Sub
        End If
        lcQuery = ""
        ' cacforjvimport is read once, before the loop, and becomes the account on every Cr line.
        ' It stays "" if no row comes back.
        lcQuery = lcQuery & "Select tblparameter.cacforjvimport as cacforjvimport from tblparameter "
        ltJvdate = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrmsg)
        If Not ltJvdate Is Nothing Then
            If ltJvdate.Rows.Count > 0 Then
                lccacforjvimport = ltJvdate.Rows(0)("cacforjvimport").ToString.Trim
            End If
        End If
        Try
            ' lcClientFile is the ldoutput subfolder of a folder taken from an environment
            ' variable.
            lcWorkingFolder = Environ("apexhome")
            lcClientFile = lcWorkingFolder & "\ldoutput"
            For lnRowCount = 0 To grVwTransmit.RowCount - 1
                ' Processing stops at the first row with a blank first column. Only rows whose
                ' tick value is 1 are sent.
                If grVwTransmit.GetRowCellValue(lnRowCount, grVwTransmit.Columns(0).FieldName).ToString.Trim = "" Then
                    Exit For
                ElseIf grVwTransmit.GetRowCellValue(lnRowCount, CCHK1) = 1 Then 'Value Checked
                    lcFilePath = ""
                    Dim ltLdRpt As DataTable = Nothing
                    lnCommonclientNo = CInt(grVwTransmit.GetRowCellValue(lnRowCount, "NCOMMONCLIENTNUMBER").ToString.Trim)
                    Dim ltdirname As DataTable = Nothing
                    'Get Createdirectory from DB
                    lcQuery = ""
                    ' Looks up the LDOUTPUT directory name over the cmldlink database link, to
                    ' pass as icfiledir. With no row, the value from an earlier client is kept, or
                    ' "" for the first.
                    lcQuery = lcQuery & "select directory_name as VALUE from dba_directories@cmldlink where dba_directories.directory_name='LDOUTPUT' and owner='SYS' "
                    ltdirname = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrmsg)
                    If Not ltdirname Is Nothing Then
                        If ltdirname.Rows.Count > 0 Then
                            lcDirectoryname = ltdirname.Rows(0).Item("VALUE").ToString.Trim
                        End If
                    End If
                    ltLdRpt = Nothing
                    lcQuery = ""
                    ' Returns one row for each firm number the client has across the four tables.
                    ' DTRANSMITDATE arrives already formatted as dd/mm/yyyy text.
                    lcQuery = lcQuery & "SELECT TBLCLMAST.CCLIENTCODE,TBLJRGSPECIFIC.NSCHEMECHARGES, TBLJRGSPECIFIC.CEXCHANGE, TBLJRGSPECIFIC.CJVSERIESCODE, TBLJRGSPECIFIC.NJVNUMBER, "
                    lcQuery = lcQuery & "TBLJRGSPECIFIC.CNARRATION, to_char(TBLCLMAST.DTRANSMITDATE,'dd/mm/yyyy') as DTRANSMITDATE ,TBLLDCLDPBANK.CBRANCHCODE,TBLLDCLDETAILS.COWNCODE,TBLJRGSPECIFIC.CFIRMNUMBER "
                    lcQuery = lcQuery & "FROM TBLJRGSPECIFIC,TBLCLMAST,TBLLDCLDPBANK,TBLLDCLDETAILS "
                    lcQuery = lcQuery & "WHERE TBLJRGSPECIFIC.NCOMMONCLIENTNUMBER=" & lnCommonclientNo & " "
                    lcQuery = lcQuery & "AND TBLCLMAST.NCOMMONCLIENTNUMBER=" & lnCommonclientNo & " "
                    lcQuery = lcQuery & "AND TBLJRGSPECIFIC.NCOMMONCLIENTNUMBER=TBLCLMAST.NCOMMONCLIENTNUMBER "
                    lcQuery = lcQuery & "AND TBLJRGSPECIFIC.NCOMMONCLIENTNUMBER=TBLLDCLDPBANK.NCOMMONCLIENTNUMBER "
                    lcQuery = lcQuery & "and TBLJRGSPECIFIC.cfirmnumber=TBLLDCLDPBANK.cfirmnumber "
                    lcQuery = lcQuery & "and TBLJRGSPECIFIC.cfirmnumber=TBLLDCLDETAILS.cfirmnumber "
                    lcQuery = lcQuery & "AND TBLLDCLDPBANK.NCOMMONCLIENTNUMBER=" & lnCommonclientNo & " "
                    lcQuery = lcQuery & "AND TBLLDCLDETAILS.NCOMMONCLIENTNUMBER=" & lnCommonclientNo & " "
                    ltLdRpt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrmsg)

                    If Not ltLdRpt Is Nothing Then
                        If ltLdRpt.Rows.Count > 0 Then
                            For liVri = 0 To ltLdRpt.Rows.Count - 1
                                Dim lcJvSeriesCode As String
                                lcJvSeriesCode = ltLdRpt.Rows(liVri).Item("CJVSERIESCODE").ToString.Trim
                                lcFirmNumber = ltLdRpt.Rows(liVri).Item("CFIRMNUMBER").ToString.Trim
                                ' The file is named "JV" + client code + firm number + ".txt".
                                ' This name is used to write, upload, download and pass to the
                                ' procedure.
                                lcCCMToLDjvtransfile = "JV" & ltLdRpt.Rows(liVri).Item("CCLIENTCODE").ToString.Trim & lcFirmNumber & ".txt"
                                ' The client code is padded with "0" to 10 characters. For
                                ' example, code "AB12" with firm "01" gives "\JVAB1200000001.txt".
                                lcOpenfile = gcLocalOutPutFolder & "\JV" & ltLdRpt.Rows(liVri).Item("CCLIENTCODE").ToString.Trim.PadRight(10, "0") & lcFirmNumber & ".txt"
                                lcFilePath = gcLocalOutPutFolder & "\JV" & grVwTransmit.GetRowCellValue(lnRowCount, "CCLIENTCODE").ToString.Trim.PadRight(10, "0") & lcFirmNumber & ".txt"
                                If System.IO.File.Exists(lcFilePath) Then
                                    Kill(lcFilePath)
                                End If
                                Dim lcExportFrom, lcHostPath, lcFileToBeRead As String
                                lcExportFrom = ""
                                lcHostPath = ""
                                lcFileToBeRead = ""
                                ' For each name GetFTPFileList returns for "JV" and ".txt", the
                                ' file is downloaded first and only then deleted from the host.
                                Dim ltExplist As System.Collections.ArrayList = GetFTPFileList("JV", ".txt")
                                For i = 0 To ltExplist.Count - 1
                                    lcExportFrom = ltExplist(i).ToString
                                    lcHostPath = gcHostname & lcExportFrom
                                    lcFileToBeRead = gcLocalOutPutFolder & lcExportFrom
                                    FtpDownloadExpFile(lcHostPath, lcFileToBeRead) 'downloading to local filePath
                                    FTPDeleteFile(lcHostPath) ' deleting file
                                Next

                                ' A second local name, with no padding and no backslash after the
                                ' folder, is also removed if present.
                                lcFilePath = gcLocalOutPutFolder & "JV" & grVwTransmit.GetRowCellValue(lnRowCount, "CCLIENTCODE").ToString.Trim & lcFirmNumber & ".txt"
                                If System.IO.File.Exists(lcFilePath) Then
                                    Kill(lcFilePath)
                                End If
                                lcQuery = ""
                                ' The next voucher number is LASTSERIESNO + 1, e.g. 41 gives
                                ' "0000042". With no matching series row it is 1. If the query
                                ' returns Nothing, its error is shown and the save stops.
                                lcQuery = lcQuery & "SELECT LPAD(SERIESTAG.LASTSERIESNO+1,7,0) AS JVNUMBER FROM LDBO.SERIESTAG@CMLDLINK "
                                ' Single quotes are doubled so that a quote inside the series code
                                ' or firm number cannot end the SQL literal.
                                lcQuery = lcQuery & "WHERE SERIESTAG.SERIESCODE='" & lcJvSeriesCode.Replace("'", "''") & "' AND SERIESTAG.SERIESTAG='JV' "
                                lcQuery = lcQuery & "AND  SERIESTAG.FIRMNUMBER='" & lcFirmNumber.Replace("'", "''") & "'"
                                ltLastSeriesNo = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrmsg)
                                If Not ltLastSeriesNo Is Nothing Then
                                    If ltLastSeriesNo.Rows.Count > 0 Then
                                        ' CInt drops the LPAD zeros, and the number is padded back
                                        ' to 7 digits when the file is written.
                                        lcjvnumber = CInt(ltLastSeriesNo.Rows(0)("JVNUMBER").ToString.Trim)

                                    Else
                                        lcjvnumber = 1
                                    End If
                                Else
                                    XtraMessageBox.Show(lcErrmsg, "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                                    Exit Sub
                                End If
                                ltLastSeriesNo = Nothing
                                ' The file is overwritten, not appended to, in the system's
                                ' default ANSI code page.
                                Using strwriter As New StreamWriter(gcLocalOutPutFolder + "\" + lcCCMToLDjvtransfile, False, System.Text.Encoding.Default)
                                Dim strCrdr As String = ""
                                ' The voucher key is "JV" + series code padded to 5 + number
                                ' padded to 7. For example, series "AB" and number 42 give "JVAB
                                ' 0000042". A series longer than 5 characters is not cut.
                                strCrdr = strCrdr & "JV"
                                strCrdr = strCrdr & lcJvSeriesCode.PadRight(5, " ")
                                strCrdr = strCrdr & lcjvnumber.ToString().PadLeft(7, "0")
                                strCrdr = strCrdr & "|"
                                ' The credit line has 17 pipe-terminated fields, and its account
                                ' is the cacforjvimport parameter.
                                strCrdr = strCrdr & ltLdRpt.Rows(liVri).Item("DTRANSMITDATE") + "|"
                                strCrdr = strCrdr & ltLdRpt.Rows(liVri).Item("CEXCHANGE").ToString.Trim & "|"
                                strCrdr = strCrdr & "0" & "|"
                                strCrdr = strCrdr & "" & "|"
                                strCrdr = strCrdr & ltLdRpt.Rows(liVri).Item("CBRANCHCODE").ToString.Trim & "|"
                                strCrdr = strCrdr & "N" & "|"
                                strCrdr = strCrdr & lccacforjvimport & "|"
                                ' "000.00" keeps two decimals and at least three integer digits.
                                ' For example, 5.5 gives "005.50" and 1234.5 gives "1234.50".
                                strCrdr = strCrdr & Format(ltLdRpt.Rows(liVri).Item("NSCHEMECHARGES"), "000.00") & "|"
                                strCrdr = strCrdr & "Cr" & "|"
                                strCrdr = strCrdr & UCase(ltLdRpt.Rows(liVri).Item("CNARRATION").ToString()) & "|"
                                strCrdr = strCrdr & "" & "|"
                                strCrdr = strCrdr & "" & "|"
                                strCrdr = strCrdr & "" & "|"
                                strCrdr = strCrdr & "10" & "|"
                                strCrdr = strCrdr & "0" & "|"
                                strCrdr = strCrdr & "0" & "|"

                                strwriter.WriteLine(strCrdr)

                                strCrdr = ""
                                ' The debit line repeats the credit line's key, date, exchange,
                                ' branch, amount and narration. Only the account (COWNCODE) and
                                ' "Dr" differ.
                                strCrdr = strCrdr & "JV"
                                strCrdr = strCrdr & lcJvSeriesCode.PadRight(5, " ")
                                strCrdr = strCrdr & lcjvnumber.ToString().PadLeft(7, "0")
                                strCrdr = strCrdr & "|"
                                strCrdr = strCrdr & ltLdRpt.Rows(liVri).Item("DTRANSMITDATE") + "|"
                                strCrdr = strCrdr & ltLdRpt.Rows(liVri).Item("CEXCHANGE").ToString.Trim & "|"
                                strCrdr = strCrdr & "0" & "|"
                                strCrdr = strCrdr & "" & "|"
                                strCrdr = strCrdr & ltLdRpt.Rows(liVri).Item("CBRANCHCODE").ToString.Trim & "|"
                                strCrdr = strCrdr & "N" & "|"
                                strCrdr = strCrdr & ltLdRpt.Rows(liVri).Item("COWNCODE").ToString.Trim & "|"
                                strCrdr = strCrdr & Format(ltLdRpt.Rows(liVri).Item("NSCHEMECHARGES"), "000.00") & "|"
                                strCrdr = strCrdr & "Dr" & "|"
                                strCrdr = strCrdr & UCase(ltLdRpt.Rows(liVri).Item("CNARRATION").ToString()) & "|"
                                strCrdr = strCrdr & "" & "|"
                                strCrdr = strCrdr & "" & "|"
                                strCrdr = strCrdr & "" & "|"
                                strCrdr = strCrdr & "10" & "|"
                                strCrdr = strCrdr & "0" & "|"
                                strCrdr = strCrdr & "0" & "|"

                                strwriter.WriteLine(strCrdr)
                                strwriter.Close()
                                End Using

                                lcFilePath = lcOpenfile
                                ' An earlier ldoutput copy, named without the "JV" prefix, is
                                ' deleted before the download.
                                lcFileToBeFTPPath = lcClientFile & "\" & grVwTransmit.GetRowCellValue(lnRowCount, "CCLIENTCODE").ToString.Trim & lcFirmNumber & ".txt"
                                If System.IO.File.Exists(lcFileToBeFTPPath) Then
                                    Kill(lcFileToBeFTPPath)
                                End If
                                ' A failed upload ends the whole save, skipping the remaining
                                ' firms and rows and the final refresh.
                                If Ftptransfer(gcLocalOutPutFolder, "\" & lcCCMToLDjvtransfile) = False Then
                                    Exit Sub
                                End If
                                FtpDownload(lcClientFile, lcCCMToLDjvtransfile)
                                lcOpenfile = grVwTransmit.GetRowCellValue(lnRowCount, "CCLIENTCODE").ToString.Trim & lcFirmNumber & ".txt"
                                laArrayList = New ArrayList
                                With laArrayList
                                    .Add("oresult¥O¥C¥")
                                    .Add("icclientcode¥I¥C¥" & grVwTransmit.GetRowCellValue(lnRowCount, "CCLIENTCODE").ToString)
                                    .Add("incommonclientnumber¥I¥N¥" & grVwTransmit.GetRowCellValue(lnRowCount, "NCOMMONCLIENTNUMBER").ToString)
                                    .Add("icfirmcode¥I¥C¥" & lcFirmNumber)
                                    .Add("icfinancialyear¥I¥C¥" & gcFinancialyear)
                                    .Add("icfilename¥I¥C¥" & lcCCMToLDjvtransfile)
                                    .Add("icfiledir¥I¥C¥" & lcDirectoryname)
                                End With
                                ' The procedure's returned text carries a two-character code,
                                ' followed by the message.
                                lcErrmsg = LD_ExecProcedure("ZENSATRO.SP_CCMTOLDJVIMPORT", laArrayList, gcUserId, gcUserPass, gcDataString(0), 1)

                                ' Code "99" adds the firm to the message, so "99Failed" with firm
                                ' "01" shows "Failed for firm 01". A result shorter than two
                                ' characters makes Substring throw, which lands in the Catch.
                                If lcErrmsg.ToString.Substring(0, 2) = "99" Then
                                    XtraMessageBox.Show(lcErrmsg.Substring(2) + " for firm " + lcFirmNumber, "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                                Else
                                    XtraMessageBox.Show(lcErrmsg.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                                End If
                            Next liVri
                        End If
                    End If

                End If
            Next lnRowCount
            ' Reloads the list from the database, so every tick and STATUS starts blank again.
            cmdRefresh_Click(sender, e)
        Catch ex As Exception

            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub Clearform()
        ' Clearing unbinds the grid and re-enables Refresh. Save's blank-first-cell check then
        ' stops any save until Refresh runs again.
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            grConTransmit.DataSource = Nothing
            nchkTransmitAll.Enabled = False
            cmdRefresh.Enabled = True
            mcUact = ""
        End If
    End Sub

    Private Sub frmLDJVTransfer_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' When this form is maximized, three of frmMenu's controls are sent to the back of the
        ' z-order.
        If Me.WindowState = FormWindowState.Maximized Then
            frmMenu.PicApexLogo.SendToBack()
            frmMenu.PnlCntrApexlogo.SendToBack()
            frmMenu.lblapexMoto.SendToBack()
        End If
    End Sub
End Class

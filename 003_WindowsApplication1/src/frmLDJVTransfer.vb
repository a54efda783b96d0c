' Shows clients from the client master and detail tables in a DevExpress grid, lets the user tick
' rows, and for each ticked row builds a two-line .dat record file, moves and copies it between
' folders, and calls a remote service whose reply is shown to the user. Refresh has to run before
' Save can do anything: it binds dtGrid, enables the tick-all box and Save, and sets every row's
' CCHK1 to 0. The tick handlers and Save share that CCHK1 column, and after a save Refresh runs
' again to reload the flags from the database. Option Compare Text makes plain string comparisons
' here case-insensitive, so a ConfigDB value of "Oracle" or "ORACLE" also takes the oracle
' branches. The form can only close after the user confirms in cmdExit, because only that path
' sets flgAllowClose.
Option Compare Text

Imports System.IO
Imports System.IO.File
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Text
Imports DevExpress.XtraEditors
Imports CCMService.Common

Public Class frmLDJVTransfer
    Dim cn As New LDconnection
    Dim cf As New LDcommonFunctions

    ''' <summary>
    ''' Stays False until the user answers Yes in cmdExit. Until then FormClosing cancels every
    ''' close request, including the title-bar button and Alt+F4.
    ''' </summary>
    Dim flgAllowClose As Boolean
    ''' <summary>
    ''' dtGrid backs the grid. The tick handlers reach its rows through the view's row handles,
    ''' so they stay correct while the view is sorted or filtered.
    ''' </summary>
    Dim dtGrid, datlist, dtList As New DataTable
    Dim headerDts As String
    Dim expfilename As String

    ''' <summary>
    ''' The wait form is raised before InitializeComponent, so it covers control construction. It
    ''' stays up until the end of the Load handler, which hides it.
    ''' </summary>
    Public Sub New()
        headerDts = ""
        WaitForm.Instance("", Me) = True
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' RowCount counts only the rows the view shows, so a filtered-out row keeps its old tick. Each
    ''' pass writes the numeric flag CCHK1 on the underlying DataRow, which is what Save tests. It
    ''' also writes the text columns chk2 and chk2datetime. When ticking, chk2datetime gets today's
    ''' date in dd-MMM-yyyy form; when unticking, it gets the text False. AcceptChanges after every
    ''' row keeps dtGrid free of pending edits, so nothing in it is marked Modified.
    ''' </summary>
    Private Sub nchkTransmitAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nchkTransmitAll.CheckedChanged
        Try
            Dim iCnt As Integer = 0
            If Not (grVwTransmit.RowCount = 0) Then
                If nchkTransmitAll.CheckState = CheckState.Unchecked Then
                    For iCnt = 0 To grVwTransmit.RowCount - 1
                        grVwTransmit.GetDataRow(iCnt)("CCHK1") = 0
                        grVwTransmit.SetRowCellValue(iCnt, "chk2", "False")
                        grVwTransmit.SetRowCellValue(iCnt, "chk2datetime", "False")
                        dtGrid.AcceptChanges()
                        grVwTransmit.RefreshData()
                    Next iCnt

                Else
                    For iCnt = 0 To grVwTransmit.RowCount - 1
                        grVwTransmit.GetDataRow(iCnt)("CCHK1") = 1
                        grVwTransmit.SetRowCellValue(iCnt, "chk2", "True")
                        grVwTransmit.SetRowCellValue(iCnt, "chk2datetime", Format(Now, "dd-MMM-yyyy"))
                        dtGrid.AcceptChanges()
                        grVwTransmit.RefreshData()
                    Next iCnt

                End If
            Else
                ' Reached only when the grid has no rows. Unticking the box here sends the control
                ' back to the unchecked state.
                Dim msgResult1 As DialogResult = XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.OK)
                nchkTransmitAll.Checked = False
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Re-enabling the five frmMenu items comes before Close. The flag is set first so that the
        ' FormClosing handler below lets the close through and runs CloseChildWindow.
        Dim msgResult As DialogResult = XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.YesNo)
        If msgResult = Windows.Forms.DialogResult.Yes Then
            flgAllowClose = True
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

    ''' <summary>
    ''' Closing is refused outright unless cmdExit has set the flag. CloseChildWindow runs only on
    ''' the allowed path.
    ''' </summary>
    Private Sub frmJournalTransfer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If flgAllowClose = False Then
            e.Cancel = True
        Else
            CloseChildWindow()
        End If
    End Sub

    ''' <summary>
    ''' Receives keys before the focused control does, because Load sets KeyPreview. Escape goes to
    ''' the confirm-and-reset routine. Ctrl+R, Ctrl+S and Ctrl+X go through PerformClick, so they
    ''' run the same handlers as the buttons. F1 opens the help file under the startup path.
    ''' </summary>
    Private Sub frmJournalTransfer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Call cmdReset_Click()
            ElseIf e.Control = True Then
                If e.KeyValue = Keys.R Then
                    cmdRefresh.PerformClick()
                ElseIf e.KeyValue = Keys.S Then
                    cmdSave.PerformClick()
                ElseIf e.KeyValue = Keys.X Then
                    cmdExit.PerformClick()
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub frmJournalTransfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.KeyPreview = True


        ' Grid editing and the tick-all box stay off until Refresh has loaded rows.
        nchkTransmitAll.Enabled = False
        grVwTransmit.OptionsBehavior.Editable = False
        ' The in-grid check editor stores Decimal 1 for checked and 0 for unchecked, matching the
        ' 0 and 1 that the tick handlers write to CCHK1. A null or grayed cell is shown as
        ' unchecked.
        With RepositoryTransmit
            .ValueChecked = CDec(1)
            .ValueUnchecked = CDec(0)
            .ValueGrayed = CDec(0)
            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
            .NullText = CStr(CDec(0))
        End With
        WaitForm.Instance("", Nothing) = False


    End Sub
    ''' <summary>
    ''' The query returns chk2 as the text True or False and chk2datetime as formatted text. It
    ''' returns CCHK1 as a constant 0, so every load starts with nothing ticked for Save. Client
    ''' rows come from an inner join of CLIENTMST and CLIENTDET on client code, sorted by code.
    ''' </summary>
    Private Sub cmdrefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Dim msg As String = ""
        Dim SN As String = ""
        Try
            grVwTransmit.OptionsBehavior.Editable = True
            msg = ""
            msg &= "SELECT  A.CCLIENTCODE"
            msg &= vbNewLine & ",Case when chk2=1 then 'True' else 'False' end as chk2 "
            msg &= vbNewLine & ",Case when  chk2datetime is not Null Then to_char(chk2datetime,'dd-MMM-yyyy') else "
            msg &= ""
            msg &= " End as chk2datetime"
            msg &= vbNewLine & ",A.CCLIENTNAME ,0 as CCHK1 From [CLIENTMST] A"
            msg &= vbNewLine & ",[CLIENTDET] B where A.cClientcode=B.cClientcode  Order by A.CCLIENTCODE "
            ' Oracle form of every query in this file: the text gets "payroll" plus a fresh Rnd
            ' value appended and is logged. It is then passed through
            ' CommonCryptoEngine.EncryptSql, and the result replaces the query before it is run.
            ' Other ConfigDB values run the text as built.
            If ConfigDB = "oracle" Then
                SqlSalt = CStr(Rnd())
                msg = msg & "payroll" & SqlSalt
                Logger.WriteLog(LogCategory.Debug, "SQLCount: " & msg)
                msg = CommonCryptoEngine.EncryptSql(msg, "SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "SQLArmour: " & msg)

            End If
            dtGrid = FetchData(msg, ConfigDB)


            ' Clearing DataSource first makes the grid rebind even when dtGrid is a new table with
            ' the same columns. On an empty result, the grid stays unbound and the buttons keep
            ' their states.
            grConTransmit.DataSource = Nothing
            If dtGrid.Rows.Count > 0 Then
                grConTransmit.DataSource = dtGrid.DefaultView
                With grVwTransmit
                    .Columns(0).OptionsColumn.AllowEdit = False
                    .Columns(1).OptionsColumn.AllowEdit = False
                    .Columns(2).OptionsColumn.AllowEdit = True
                    .ShowFindPanel()
                End With

                expfilename = "Payroll_Master" & ".dat"
                nchkTransmitAll.Enabled = True
                ' Refresh is disabled after a successful load and is enabled again only by
                ' cmdReset_Click. Save calls this handler directly when it finishes, so it still
                ' reloads after a save.
                cmdRefresh.Enabled = False
                cmdSave.Enabled = True
            Else
                Dim msgResult As DialogResult = XtraMessageBox.Show("", "" & Me.Text)
                Exit Sub
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' The sender is the in-grid check editor, so the row is taken from FocusedRowHandle. Negative
    ''' handles, such as group rows, are skipped. Each change writes the same three columns as the
    ''' tick-all handler, for that one row only.
    ''' </summary>
    Private Sub RepositoryTransmit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepositoryTransmit.CheckedChanged

        Try
            If grVwTransmit.FocusedRowHandle >= 0 Then

                If Not CType(sender, CheckEdit).Checked Then
                    grVwTransmit.GetDataRow(grVwTransmit.FocusedRowHandle)("CCHK1") = 0
                    grVwTransmit.SetRowCellValue(grVwTransmit.FocusedRowHandle, "chk2", "False")
                    grVwTransmit.SetRowCellValue(grVwTransmit.FocusedRowHandle, "chk2datetime", "False")
                    dtGrid.AcceptChanges()
                    grVwTransmit.RefreshData()
                Else
                    grVwTransmit.GetDataRow(grVwTransmit.FocusedRowHandle)("CCHK1") = 1
                    grVwTransmit.SetRowCellValue(grVwTransmit.FocusedRowHandle, "chk2", "True")
                    grVwTransmit.SetRowCellValue(grVwTransmit.FocusedRowHandle, "chk2datetime", Format(Now, "dd-MMM-yyyy"))
                    dtGrid.AcceptChanges()
                    grVwTransmit.RefreshData()
                End If
            End If

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim msg As String = ""
        Dim SN As String = ""
        Dim File1 As String
        Dim interval As String = ""
        Dim str1 As String = ""
        Dim opObj2 As New ArrayList
        Dim i, RSTMAXINV, seq_no As Integer
        Dim directory_getname, expPath, expcomp, filename, filename1, RSTEXP As String
        Dim CuST_CODE As String = ""
        Dim fileycdiy As String = ""
        Dim i1 As Integer = 0
        ' This check on the first row's key column runs before any query, and on a match Save
        ' stops with a message.
        If grVwTransmit.GetRowCellValue(0, grVwTransmit.Columns(0).FieldName) = "" Then
            Dim msgResult As DialogResult = XtraMessageBox.Show("", "" & Me.Text)
            Exit Sub
        End If

        msg = ""
        ' The short-year parameter goes into str1 and later into the first record line. If the
        ' query returns no row, str1 keeps its initial value.
        msg &= vbNewLine & "SELECT CSHORTYEAR from  PARAMETERINFO WHERE CPARAMETERNAME='CSHORTYEAR'"
        If ConfigDB = "oracle" Then
            SqlSalt = CStr(Rnd())
            msg = msg & "payroll" & SqlSalt
            Logger.WriteLog(LogCategory.Debug, "SQLCount: " & msg)
            msg = CommonCryptoEngine.EncryptSql(msg, "SQL_ENCRYPTION_KEY")
            Logger.WriteLog(LogCategory.Debug, "SQLArmour: " & msg)

        End If
        Dim dtTemp As DataTable = GetDataTable(msg, ConnServer, ConnDatabase, ConnParams(0), SN, ConfigDB)

        If Not dtTemp Is Nothing Then
            If dtTemp.Rows.Count > 0 Then
                str1 = dtTemp.Rows(0)("CSHORTYEAR").ToString.Trim
            End If
        End If
        Try
            ' Exported copies go under the folder named by the TEMP environment variable.
            directory_getname = Environ("TEMP")
            expPath = directory_getname & ""
            Dim dtMax As DataTable
            ' The loop walks visible rows in view order and stops at the first row whose key cell
            ' is blank. Rows after that row are never processed.
            For i = 0 To grVwTransmit.RowCount - 1
                If (grVwTransmit.GetRowCellValue(i, grVwTransmit.Columns(0).FieldName)).ToString.Trim = "" Then
                    Exit For
                End If
                If grVwTransmit.GetRowCellValue(i, CCHK1) = 1 Then
                    filename = ""
                    dtTemp = Nothing
                    ' CInt throws on a COMMONNO value that is not numeric. The outer Catch then
                    ' ends the whole save, including the closing refresh.
                    seq_no = CInt((grVwTransmit.GetRowCellValue(i, "COMMONNO")).ToString.Trim())

                    dtTemp = Nothing

                    msg = ""
                    ' The latest OPDATE is read again for every ticked row and kept as text in
                    ' CuST_CODE. It is later sent to the service as CUSTCODE.
                    msg &= vbNewLine & "SELECT  MAX([OPDATE]) AS [OPDATE] FROM [LEDGERDETBAK] WHERE CYEARMONTH <> '000000'"
                    If ConfigDB = "oracle" Then
                        SqlSalt = CStr(Rnd())
                        msg = msg & "payroll" & SqlSalt
                        Logger.WriteLog(LogCategory.Debug, "SQLCount: " & msg)
                        msg = CommonCryptoEngine.EncryptSql(msg, "SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Debug, "SQLArmour: " & msg)

                    End If
                    dtTemp = GetDataTable(msg, ConnServer, ConnDatabase, ConnParams(0), SN, ConfigDB)
                    If Not dtTemp Is Nothing Then
                        If dtTemp.Rows.Count > 0 Then
                            CuST_CODE = dtTemp.Rows(0)("OPDATE").ToString.Trim
                        End If
                    End If
                    dtTemp = Nothing

                    msg = ""
                    msg &= ""
                    msg &= ""
                    msg &= ""
                    msg = msg & "" & CStr(seq_no) & "False"
                    msg = msg & "" & CStr(seq_no) & "False"
                    msg &= ""
                    msg &= ""
                    msg &= ""
                    msg &= ""
                    msg = msg & "" & CStr(seq_no) & "False"
                    msg = msg & "" & CStr(seq_no) & "False"
                    If ConfigDB = "oracle" Then
                        SqlSalt = CStr(Rnd())
                        msg = msg & "payroll" & SqlSalt
                        Logger.WriteLog(LogCategory.Debug, "SQLCount: " & msg)
                        msg = CommonCryptoEngine.EncryptSql(msg, "SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Debug, "SQLArmour: " & msg)

                    End If
                    ' Each row of this result gives one record file and one service call. Its
                    ' columns sym, CClientCode, CCLIENTCODE, cinvoiceno, atypesalutation,
                    ' CCONTPERSON1, caddress1 and copendate are read below.
                    dtTemp = GetDataTable(msg, ConnServer, ConnDatabase, ConnParams(0), SN, ConfigDB)

                    If Not dtTemp Is Nothing Then
                        If dtTemp.Rows.Count > 0 Then
                            For i1 = 0 To dtTemp.Rows.Count - 1
                                expcomp = dtTemp.Rows(i1)("sym").ToString.Trim()
                                interval = dtTemp.Rows(i1)("CClientCode").ToString.Trim()
                                Dim filess As String = "" & dtTemp.Rows(i1)("CCLIENTCODE").ToString.Trim() & interval & ".dat"
                                ' PadRight only lengthens: client code AB12 becomes AB12000000,
                                ' and a code of ten or more characters is unchanged.
                                fileycdiy = filers & "" & dtTemp.Rows(i1)("CCLIENTCODE").ToString.Trim().PadRight(10, "0"c) & interval & ".dat"
                                filename = filers & "" & (grVwTransmit.GetRowCellValue(i, "CCLIENTCODE")).ToString.Trim().PadRight(10, "0"c) & interval & ".dat"
                                If File.Exists(filename) Then
                                    Kill(filename)
                                End If
                                Dim file2get As String = ""
                                Dim bName As String = ""
                                Dim bpath As String = ""
                                ' Every .dat file that getDirectories lists is copied from the
                                ' filersSource folder to filers and then removed from the source.
                                ' In effect each file is moved before the new record file is
                                ' written.
                                Dim strBuilder As ArrayList = getDirectories("", ".dat", "")
                                Dim dat1 As StreamWriter

                                Dim OpCntr As Integer
                                For OpCntr = 0 To strBuilder.Count - 1
                                    file2get = strBuilder(OpCntr).ToString
                                    bName = filersSource & file2get
                                    bpath = filers & file2get
                                    CopyFileToPath(bName, bpath)
                                    RemoveFile(bName)
                                Next
                                filename = filers & "" & (grVwTransmit.GetRowCellValue(i, "CCLIENTCODE")).ToString.Trim() & interval & ".dat"
                                If File.Exists(filename) Then
                                    Kill(filename)
                                End If

                                msg = ""
                                ' Quotes in expcomp and interval are doubled, so a single quote in
                                ' either value cannot close a SQL string literal.
                                msg &= vbNewLine + "SELECT MAX([IntervalCloseNo]) as IntervalCloseNo FROM [VoucherNo] where  compcode=1"
                                msg = msg & "" & expcomp.Replace("'", "''") & ""
                                msg = msg & "" & interval.Replace("'", "''") & ""
                                If ConfigDB = "oracle" Then
                                    SqlSalt = CStr(Rnd())
                                    msg = msg & "payroll" & SqlSalt
                                    Logger.WriteLog(LogCategory.Debug, "SQLCount: " & msg)
                                    msg = CommonCryptoEngine.EncryptSql(msg, "SQL_ENCRYPTION_KEY")
                                    Logger.WriteLog(LogCategory.Debug, "SQLArmour: " & msg)

                                End If
                                dtMax = GetDataTable(msg, ConnServer, ConnDatabase, ConnParams(0), SN, ConfigDB)
                                ' With no rows the counter starts at 1. If GetDataTable returns
                                ' Nothing, RSTMAXINV keeps its value from the previous pass, or 0
                                ' on the first pass.
                                If Not dtMax Is Nothing Then
                                    If dtMax.Rows.Count > 0 Then
                                        RSTMAXINV = CInt(dtMax.Rows(0)("IntervalCloseNo").ToString.Trim)
                                    Else
                                        RSTMAXINV = 1
                                    End If
                                End If
                                dtMax = Nothing

                                ' Append is False, so an existing file with this name is
                                ' overwritten. Encoding.Default writes in the system ANSI code
                                ' page. The Finally closes the writer even if building a line
                                ' throws.
                                dat1 = New StreamWriter(filers & "" & filess, False, System.Text.Encoding.Default)
                                Try

                                RSTEXP = ""
                                ' Each line starts with a fixed 12-character prefix. Example:
                                ' expcomp AB and RSTMAXINV 42 give "AB   0000042", which is AB
                                ' padded with spaces to 5 characters followed by 42 padded with
                                ' zeros to 7 digits.
                                RSTEXP = RSTEXP & "" & expcomp.PadRight(5, " "c) & RSTMAXINV.ToString.PadLeft(7, "0"c) & ""
                                RSTEXP = RSTEXP & dtTemp.Rows(i1)("cinvoiceno") + ""
                                RSTEXP = RSTEXP & dtTemp.Rows(i1)("atypesalutation").ToString.Trim & ""
                                RSTEXP &= ""
                                RSTEXP &= ""
                                RSTEXP = RSTEXP & dtTemp.Rows(i1)("CCONTPERSON1").ToString.Trim & ""
                                RSTEXP &= ""
                                RSTEXP = RSTEXP & str1 & ""
                                RSTEXP = RSTEXP & Format(dtTemp.Rows(i1)("copendate"), "") & ""
                                RSTEXP &= ""
                                RSTEXP = RSTEXP & UCase(dtTemp.Rows(i1)("").ToString) & ""
                                RSTEXP &= ""

                                dat1.WriteLine(RSTEXP)

                                ' The second line has the same layout as the first, except that
                                ' caddress1 takes the position where the first line carries the
                                ' short year str1.
                                RSTEXP = ""
                                RSTEXP = RSTEXP & "" & expcomp.PadRight(5, " "c) & RSTMAXINV.ToString.PadLeft(7, "0"c) & ""
                                RSTEXP = RSTEXP & dtTemp.Rows(i1)("cinvoiceno") + ""
                                RSTEXP = RSTEXP & dtTemp.Rows(i1)("atypesalutation").ToString.Trim & ""
                                RSTEXP &= ""
                                RSTEXP &= ""
                                RSTEXP = RSTEXP & dtTemp.Rows(i1)("CCONTPERSON1").ToString.Trim & ""
                                RSTEXP &= ""
                                RSTEXP = RSTEXP & dtTemp.Rows(i1)("caddress1").ToString.Trim & ""
                                RSTEXP = RSTEXP & Format(dtTemp.Rows(i1)("copendate"), "") & ""
                                RSTEXP &= ""
                                RSTEXP = RSTEXP & UCase(dtTemp.Rows(i1)("").ToString) & ""
                                RSTEXP &= ""

                                dat1.WriteLine(RSTEXP)
                                Finally
                                dat1.Close()
                                End Try

                                filename = fileycdiy
                                filename1 = expPath & "" & (grVwTransmit.GetRowCellValue(i, "CCLIENTCODE")).ToString.Trim() & interval & ".dat"
                                If File.Exists(filename1) Then
                                    Kill(filename1)
                                End If

                                ' A False result from FileCopy ends Save at once. Later rows are
                                ' skipped and the grid is not refreshed. TransferFile runs only
                                ' after a successful copy.
                                If Not FileCopy(filers, "" & filess) Then
                                    Exit Sub
                                End If
                                TransferFile(expPath, filess)

                                File1 = (grVwTransmit.GetRowCellValue(i, "CCLIENTCODE")).ToString.Trim() & interval & ".dat"
                                ' Each service argument after the first is a text entry, mostly in
                                ' NAME;value form. The service reply is split: its first two
                                ' characters choose the message form, and the rest is shown. A
                                ' reply shorter than two characters makes Substring throw, which
                                ' ends the save through the Catch.
                                opObj2 = New ArrayList
                                With opObj2
                                    .Add("")
                                    .Add("CLIENTCODE;" & (grVwTransmit.GetRowCellValue(i, "CCLIENTCODE")).ToString)
                                    .Add("COMMONNO;" & (grVwTransmit.GetRowCellValue(i, "COMMONNO")).ToString)
                                    .Add("" & interval)
                                    .Add("" & UserCode)
                                    .Add("FILENAME;" & filess)
                                    .Add("CUSTCODE;" & CuST_CODE)
                                End With
                                SN = CStr(CallService("", opObj2, ConnServer, ConnDatabase, ConnParams(0), 1))
                                If SN.ToString.Substring(0, 2) = "" Then
                                    Dim msgResult1 As DialogResult = XtraMessageBox.Show(SN.Substring(2) & "" & interval, "" & Me.Text, MessageBoxButtons.OK)
                                Else
                                    XtraMessageBox.Show(SN.Substring(2), "" & Me.Text, MessageBoxButtons.OK)
                                End If
                                opObj2.Clear()
                            Next i1
                        End If
                    End If
                End If
            Next i
            ' Calling the handler directly reloads the grid even though the Refresh button is
            ' disabled. This clears every tick and brings back the chk2 values as stored.
            cmdrefresh_Click(sender, e)
        Catch ex As Exception
            HandleException(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' This routine is not bound to a control event and is reached through the Escape key. After a
    ''' Yes, it unbinds the grid, turns off tick-all and enables Refresh again so that a new load
    ''' can start.
    ''' </summary>
    Private Sub cmdReset_Click()
        If XtraMessageBox.Show("", "" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            grConTransmit.DataSource = Nothing
            nchkTransmitAll.Enabled = False
            cmdRefresh.Enabled = True
            expfilename = ""
        End If
    End Sub

    ''' <summary>
    ''' When this form is maximized, the logo panel, picture and label on frmMenu are sent to the
    ''' back of the z-order. Minimized and normal states change nothing.
    ''' </summary>
    Private Sub Form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            frmMenu.PicApexLogo.SendToBack()
            frmMenu.PnlCntrApexlogo.SendToBack()
            frmMenu.lblapexMoto.SendToBack()
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then

        End If
    End Sub


End Class

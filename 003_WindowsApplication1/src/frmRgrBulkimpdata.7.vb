' Lets a user pick a bulk import option and a text file, check the file, then import it through a
' stored procedure and see the failed rows and record counts. A File click calls frmfile, which
' starts a worker thread on checkFileFormat; that thread reports on the UI thread through
' setcheckFileFormat, which enables Import once a record count is known. An Import click starts a
' second worker on ImportCDSLData, which picks a procedure by the combo text and hands its result
' to setTreadgrid on the UI thread. Both workers write the same message field (mcThreadMsg, also
' reached through pcThreadMsg), whose status text the code treats as a success only when it starts
' with "99", followed by "$"-separated numbers. Option Compare Text makes every "=" and "<>" on
' strings here case-insensitive, including the tests on toolbar item names and on the combo text.
Option Compare Text
Imports System.IO
Imports System.Data.OleDb
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Collections
Imports System.ComponentModel
Imports System.Math
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Public Class frmRgrBulkimpdata
    ''' <summary>
    ''' Starts empty, so until the caller sets it, no Select Case branch matches and neither the
    ''' file check nor the import runs.
    ''' </summary>
    Private mcImpexpOption As String = ""
    ''' <summary>
    ''' The caller sets this before the form loads. Load uses it for the captions, and only
    ''' "Dalvezo Bulk Import" drives the file check and the import.
    ''' </summary>
    Public Property pcImpexpOption() As String
        Get
            Return mcImpexpOption
        End Get
        Set(ByVal Value As String)
            mcImpexpOption = Value
        End Set
    End Property
    ''' <summary>
    ''' Import worker. FormClosing tests its ThreadState, and setTreadgrid aborts it and sets it to
    ''' Nothing.
    ''' </summary>
    Private mThreadImport As Threading.Thread
    ''' <summary>
    ''' File-check worker. setcheckFileFormat and setcheckFileFormatError set it back to Nothing.
    ''' </summary>
    Private mThreadcheckFileFormat As Threading.Thread
    ''' <summary>
    ''' Status text shared by both workers: checkFileFormat writes it directly, and ImportCDSLData
    ''' writes it through pcThreadMsg. The UI-thread callbacks parse it after Invoke.
    ''' </summary>
    Private mcThreadMsg As String = ""
    Private mcThreadErrmsg As String = ""
    Private mbThreadCheckFileFormat As Boolean
    ''' <summary>
    ''' DataSet returned by the import procedure. setTreadgrid binds Tables(0) to the grid only when
    ''' the status starts with "99".
    ''' </summary>
    Private moThreadData As DataSet
    Private mclstoolbar As LDToolBar
    Private moGrdata As DataTable
    Private mclsconnect As LDconnection
    Private moLdcommFunc As New LDcommonFunctions
    Private mcDpid As String = ""
    Private mcfile As String = ""
    Private mcImpErrFile As String = ""
    Private mcImpMainOption As String
    Private mcFilecode As String
    Private mcSourceFile As String
    Private mcTargetFile As String
    ''' <summary>
    ''' Total record count taken from the file check. It enables Import only when above zero, and
    ''' setTreadgrid subtracts the success count from it to get the unsuccessful count.
    ''' </summary>
    Private mnTrec As Long
    Private mcfilename As String = ""
    Private mcRange As String
    Private mcOutFile As String
    ''' <summary>
    ''' Its Count sets how many columns the header-row formatting covers in GetExcelCode.
    ''' </summary>
    Private mnexcelwidth As ArrayList
    ''' <summary>
    ''' FormClosing cancels every close while this is False, and only the Exit toolbar branch sets
    ''' it True.
    ''' </summary>
    Private mbclose As Boolean
    Private moDtFirm As DataTable
    Private moccmTooltip As CCMToolTipCtrl
    Private moclsvalidate As clsValidate = New clsValidate
    ''' <summary>
    ''' Full path picked in the file dialog. checkFileFormat reads its length and copies from it.
    ''' </summary>
    Private Property pcSourceFile()
        Get
            Return mcSourceFile
        End Get
        Set(ByVal Value)
            mcSourceFile = Value
        End Set
    End Property
    ''' <summary>
    ''' Copy of the picked file in the local output folder, named by the file name alone (mcfile).
    ''' </summary>
    Private Property pcTargetFile()
        Get
            Return mcTargetFile
        End Get
        Set(ByVal Value)
            mcTargetFile = Value
        End Set
    End Property

    Private Property pbThreadCheckFileFormat()
        Get
            Return mbThreadCheckFileFormat
        End Get
        Set(ByVal Value)
            mbThreadCheckFileFormat = Value
        End Set
    End Property
    Private Property pcThreadErrmsg()
        Get
            Return mcThreadErrmsg
        End Get
        Set(ByVal Value)
            mcThreadErrmsg = Value
        End Set
    End Property
    Private Property pcThreadMsg()
        Get
            Return mcThreadMsg
        End Get
        Set(ByVal Value)
            mcThreadMsg = Value
        End Set
    End Property
    Private Property pThreadData()
        Get
            Return moThreadData
        End Get
        Set(ByVal Value)
            moThreadData = Value
        End Set
    End Property
    ''' <summary>
    ''' Shows the wait form before the designer builds the controls; Load hides it again at its end.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Each of the three checks can cancel on its own. A running worker blocks the close with a
    ''' message even after the Exit button has set mbclose, because a thread in any state but
    ''' Aborted or Stopped counts as running.
    ''' </summary>
    Private Sub frmRgrBulkimpdata_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If mbclose = False Then
            e.Cancel = True
        End If
        If mThreadImport Is Nothing Then
        ElseIf Not (mThreadImport.ThreadState = Threading.ThreadState.Aborted OrElse mThreadImport.ThreadState = Threading.ThreadState.Stopped) Then
            XtraMessageBox.Show("File Import Process is currently running, can not close the application", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            e.Cancel = True
        End If
        If mThreadcheckFileFormat Is Nothing Then
        ElseIf Not (mThreadcheckFileFormat.ThreadState = Threading.ThreadState.Aborted OrElse mThreadcheckFileFormat.ThreadState = Threading.ThreadState.Stopped) Then
            XtraMessageBox.Show("File Read Process is currently running, can not close the application", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Escape asks before clearing. On Yes it resets the grid to its empty layout and returns the
    ''' toolbar to the state Load leaves, with Import disabled so a new file check is needed.
    ''' </summary>
    Private Sub frmRgrBulkimpdata_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    grConMain.DataSource = Nothing
                    For Each findForm As Object In BarManagerImpdata.Items
                        ' Items with a blank name are skipped, so only named items change state.
                        If Not findForm.name.trim = "" Then
                            If findForm.name = "Import" Then
                                findForm.enabled = False
                            Else
                                findForm.enabled = True
                            End If
                        End If
                    Next
                    setNewGrid()
                    Cursor = Cursors.Arrow
                Else
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the toolbar, zeroes the chart and labels, and leaves Import disabled until a file
    ''' check finds records.
    ''' </summary>
    Private Sub frmRgrBulkimpdata_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Try
        Me.Top = 0
        Me.Left = 0
        Me.BringToFront()
        Dim lcToolstr As String = ""
        Dim lcToolTip As String = ""
        Dim llDunit As New ArrayList
        Dim loclsFirmcre As DataTable = New DataTable
        Dim lcclosingdate As String = ""
            ' Each entry is a caption with an "&" access key and a "$" suffix; the suffixes 0 to 3
            ' match the ImageIndex values that the ItemClick handler dispatches on.
            With llDunit
                .Add("&File$0")
                .Add("&Import$1")
                .Add("Ex&cel$2")
                .Add("E&xit$3")
            End With
            mclstoolbar = New LDToolBar
            mclstoolbar.LD_ToolBar(Me, BarManagerImpdata, Bar, llDunit)
            picedit.Visible = False
            lblLoading.Visible = False
            ' Point 0 holds the total record count, point 1 the success count and point 2 the
            ' unsuccessful count, as setTreadgrid fills them.
            With ChartBar
                .Visible = True
                .Series(0).Points(0).Values(0) = 0
                .Series(0).Points(1).Values(0) = 0
                .Series(0).Points(2).Values(0) = 0
            End With
            lblTRec.Text = ""
            lblTSRec.Text = ""
            lblTUSRec.Text = ""
            lblTrecno.Text = ""
            lblTSRecno.Text = ""
            lblTUSRecno.Text = ""
            ChartBar.RefreshData()
            Me.Text = "Import From : " & mcImpexpOption
            Me.Grmain.Text = mcImpexpOption
            For Each finditem As Object In BarManagerImpdata.Items
                If finditem.name.Trim <> "" Then
                    If finditem.name = "Import" Then
                        finditem.Enabled = False
                    Else
                        finditem.Enabled = True
                    End If
                End If
            Next
            setNewGrid()
            ' The firm lookup stays hidden until cmbBulkOption_Validating shows it for the "Sub
            ' Broker & BDR Sharing" option.
            cmbBulkOption.Visible = True
            lblFirm.Visible = False
            lefirm.Visible = False
            WaitForm.Instance("Loading...") = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the grid to a single blank row with the same four column captions as the fail-record
    ''' query in ImportCDSLData. The grid keeps its layout before any import, and the column widths
    ''' below have four columns to apply to.
    ''' </summary>
    Private Sub setNewGrid()
        Dim loclsFirmcre As DataTable = New DataTable
        Dim loclsdpcod As New LDconnection
        Dim lcstr As String = ""
        Dim lcErrStr As String = ""
        Try
            lcstr = (" select ' ' as ""Status"",' ' as ""Back Office Code"",' ' as ""Remark"",' ' as ""Firmnumber"" from  dual")
            mcRange = "A1:L8"
            loclsFirmcre = New DataTable
            loclsFirmcre = loclsdpcod.LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), lcErrStr, Nothing)
            ' LD_DataTable reports through lcErrStr. A "99" prefix goes on to bind the grid; any
            ' other prefix shows the text from the fourth character and leaves the grid as it was.
            If lcErrStr.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(Me, lcErrStr.Substring(3), "ZENSATRO - " & Me.Text, Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            grConMain.DataSource = loclsFirmcre.DefaultView
            grVwMain.OptionsBehavior.Editable = False
            grVwMain.OptionsView.ShowGroupPanel = False
            loclsdpcod = Nothing
            With grVwMain
                ' Indexes 0 to 3 need all four columns from the query above; fewer would throw and
                ' be reported by CatchOperations.
                .Columns(0).Width = 30
                .Columns(1).Width = 30
                .Columns(2).Width = 90
                .Columns(3).Width = 30
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the firm lookup once, when its handle is first created, because a DataSource that is
    ''' already set skips the whole block. The firm name is shown and the firm code is the hidden
    ''' value. ImportCDSLData passes that value as icfirmnumber.
    ''' </summary>
    Private Sub lefirm_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lefirm.HandleCreated
        Dim lcSql, lcfile As String
        lcSql = ""
        lcfile = ""
        Try
            With lefirm
                If .Properties.DataSource Is Nothing Then
                    lcSql &= "Select  ldbo.tblfirmcreation.CFIRMNAME as ""CFIRMNAME"" ,ldbo.tblfirmcreation.CUSERFIRMCODE as ""CFIRMNUMBER"" from ldbo.tblfirmcreation@cmldlink "
                    lcSql &= "order by ldbo.tblfirmcreation.CFIRMNAME "

                    .Properties.DataSource = ModDataCall.LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcfile).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNAME", 20, "Firm Name"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNUMBER", 10, "Firm Code"))
                    .Properties.DisplayMember = "CFIRMNAME"
                    .Properties.ValueMember = "CFIRMNUMBER"
                    .Properties.Columns.Item("CFIRMNUMBER").Visible = False
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on mThreadImport. It builds the parameter list for the procedure that matches
    ''' cmbBulkOption, runs it with the fail-record query, and hands the DataSet and status to
    ''' setTreadgrid through the shared properties.
    ''' </summary>
    Private Sub ImportCDSLData()
        Dim lcTableName As String = ""
        Dim loDataSet As New DataSet
        Dim lcErrstr As String = ""
        Dim lcselectstogrid As String = ""
        Dim loGrdata As New DataTable
        Dim loclBo As New LDconnection
        Dim lclsdcon As New LDconnection
        Dim loDunit As ArrayList
        Dim loFailrecord As ArrayList
        Dim lcyear As String
        Dim loFs As New Object
        Dim lcNewfile As String = ""

        lcNewfile = Format(System.IO.File.GetCreationTime(pcSourceFile), "")
        lcyear = Mid(lcNewfile, 1, 10)
        Dim lcextension As String = Mid(lcNewfile, 12, Len(lcNewfile) - Len(lcyear) - 4) 'to handle am/AM and pm/PM

        mcOutFile = Format(Now, "HHMMSS")
        mcOutFile = "II" & mcOutFile

        ' Only "Dalvezo Bulk Import" is handled. For any other mcImpexpOption nothing runs and
        ' setTreadgrid is not called.
        Select Case mcImpexpOption

            Case "Dalvezo Bulk Import"
                lcTableName = "TBLTEMPRGRIMPDATA"
        End Select
        loFailrecord = New ArrayList
        loGrdata = New DataTable
        loDunit = New ArrayList

        Select Case mcImpexpOption
            Case "Dalvezo Bulk Import"
                ' Fail-record query with the same column captions as setNewGrid. It goes to
                ' LD_ExecProcedureTemp in loFailrecord next to the parameter list.
                lcselectstogrid = " select tbltemprgrimpdata.cstatus as ""Status"",tbltemprgrimpdata.cdata1 as ""Back Office Code"",tbltemprgrimpdata.cdata2 as ""Remark"",tbltemprgrimpdata.cdata3 as ""Firmnumber"""
                lcselectstogrid += " from " & lcTableName & "¥FailTrades"
                Try

                If cmbBulkOption.Text.Trim = "Authorization Type" Or cmbBulkOption.Text.Trim = "Referred By" Or cmbBulkOption.Text.Trim = "IBT Diet Client" Or cmbBulkOption.Text.Trim = "IBT Mobile Client" Or cmbBulkOption.Text.Trim = "IBT Web Portal Client" Or cmbBulkOption.Text.Trim = "IBT Tablet Client" Or cmbBulkOption.Text.Trim = "Internet Trading Client" Or _
                    cmbBulkOption.Text.Trim = "CTCL Software Provider" Or cmbBulkOption.Text.Trim = "Charge MTM Margin tagging" Or cmbBulkOption.Text.Trim = "Interest Rate" Or cmbBulkOption.Text.Trim = "Change Demat payout Status" Or cmbBulkOption.Text.Trim = "ECN Tagging" Or cmbBulkOption.Text.Trim = "Email ID" Or cmbBulkOption.Text.Trim = "Client Status Change" Or cmbBulkOption.Text.Trim = "Active status Change" Or cmbBulkOption.Text.Trim = "Initial tagging marking for Span DPC" Or _
                cmbBulkOption.Text.Trim = "Update POA Date" Or cmbBulkOption.Text.Trim = "Margin Code" Or cmbBulkOption.Text.Trim = "RM & Dealer Details" Or cmbBulkOption.Text.Trim = "Payout hold tagging" Or cmbBulkOption.Text.Trim = "Segment Activation" Then
                    With loDunit
                        .Add("oresult¥O¥C¥")

                        .Add("icfilename¥I¥C¥" & mcfile)
                        .Add("icfiledir¥I¥C¥" & gcOutputfolder)
                        .Add("icoption¥I¥C¥" & cmbBulkOption.Text.Trim)
                    End With
                    loFailrecord.Add(lcselectstogrid) 'Fail records
                    loDataSet = ModDataCall.LD_ExecProcedureTemp("zensatro.PK_RELBULKIMPORT.sp_BulkImport", loDunit, 1, loFailrecord, lcErrstr)
                ElseIf cmbBulkOption.Text.Trim = "User Defined fields" Then
                    ' The procedure for "User Defined fields" takes a numeric parameter (type
                    ' letter N), given as the constant 0.
                    Const lcnone As Integer = 0
                    With loDunit
                        .Add("oresult¥O¥C¥")
                        .Add("icfilename¥I¥C¥" & mcfile)
                        .Add("icfiledir¥I¥C¥" & gcOutputfolder)
                        .Add("inuserdefined¥I¥N¥" & lcnone)
                    End With
                    loFailrecord.Add(lcselectstogrid) 'Fail records
                    loDataSet = ModDataCall.LD_ExecProcedureTemp("zensatro.PK_RELBULKIMPORT.sp_BulkUserDefinedData", loDunit, 1, loFailrecord, lcErrstr)
                ElseIf cmbBulkOption.Text.Trim = "Sub Broker & BDR Sharing" Then
                    With loDunit
                        .Add("Oresult¥O¥C¥")
                        .Add("icfilename¥I¥C¥" & mcfile)
                        .Add("icFiledirectory¥I¥C¥" & gcOutputfolder)
                        .Add("icfirmnumber¥I¥C¥" & lefirm.EditValue.ToString)
                        .Add("icfinancialyear¥I¥C¥" & gcFinancialyear)
                    End With
                    loFailrecord.Add(lcselectstogrid) 'Fail records
                    loDataSet = ModDataCall.LD_ExecProcedureTemp("zensatro.PK_RELBULKIMPORT.Sp_BulkSubBrokImport", loDunit, 1, loFailrecord, lcErrstr)
                ElseIf cmbBulkOption.Text.Trim = "Address Details" Or cmbBulkOption.Text.Trim = "Contact Details" Or cmbBulkOption.Text.Trim = "KRA Details" Or cmbBulkOption.Text.Trim = "Bank Details" Or cmbBulkOption.Text.Trim = "DP Details" Or cmbBulkOption.Text.Trim = "DP Bank Master" Then
                    With loDunit
                        .Add("oresult¥O¥C¥")
                        .Add("icfilename¥I¥C¥" & mcfile)
                        .Add("icfiledir¥I¥C¥" & gcOutputfolder)
                        .Add("icoption¥I¥C¥" & cmbBulkOption.Text.Trim)
                    End With
                    loFailrecord.Add(lcselectstogrid) 'Fail records
                    loDataSet = ModDataCall.LD_ExecProcedureTemp("zensatro.PK_RELBULKIMPORT.sp_BulkImportMultiple", loDunit, 1, loFailrecord, lcErrstr)
                End If
                ' The result goes into the shared properties before Invoke, so setTreadgrid on the
                ' UI thread reads this run's values. Invoke blocks this worker until setTreadgrid
                ' returns.
                pThreadData = loDataSet
                    pcThreadMsg = lcErrstr
                    If Me.InvokeRequired Then
                        Me.Invoke(New MethodInvoker(AddressOf setTreadgrid))
                    End If
                Catch ex As Exception
                    pcThreadErrmsg = ex.Message
                    ' setTreadgrid aborts this thread. A ThreadAbortException that lands here is
                    ' excluded, so setTreadgrid is not invoked a second time for it.
                    If Not TypeOf ex Is ThreadAbortException AndAlso Me.InvokeRequired Then
                        pcThreadMsg = ex.Message
                        Me.Invoke(New MethodInvoker(AddressOf setTreadgrid))
                    End If
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' Fetches the sample-file text for the selected option from a procedure and writes it to a
    ''' temporary file in the local output folder. After the user picks a save path, it copies the
    ''' file there, deletes the temporary file and opens the copy with its shell association.
    ''' </summary>
    Private Sub hylnkSampleFile_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hylnkSampleFile.OpenLink
        Try
            Dim lcfilename As String = ""
            Dim loData As String = ""
            Dim lcfilepath As String = ""
            Dim lcfilepathFinal As String = ""
            Dim loFs As System.IO.StreamWriter
            Dim loDunit As New ArrayList
            lcfilename = "Sample_" & cmbBulkOption.Text.Trim & ".txt"
            With loDunit
                .Add("oresultfilestring¥O¥C¥")
                .Add("icoption¥I¥C¥" & cmbBulkOption.Text.Trim)
            End With
            loData = ModDataCall.LD_ExecProcedure("zensatro.PK_RELBULKIMPORT.sp_returnsamplefilestring", loDunit, gcUserId, gcUserPass, gcDataString(0), 1)
            lcfilepath = gcLocalOutPutFolder & "/" & lcfilename
            ' Any earlier sample of the same name is removed first, so each click writes fresh
            ' content.
            If System.IO.File.Exists(lcfilepath) Then
                System.IO.File.Delete(lcfilepath)
            End If
            loFs = New StreamWriter(lcfilepath, False)
            loFs.WriteLine(loData)
            loFs.Close()
            With frmMenu.Cmdlg
                .Title = "Bulk Import"
                .InitialDirectory = gcOutputfolder
                .FileName = lcfilename
                ' Off so that the user can type a new file name; only the folder has to exist.
                .CheckFileExists = False
                .CheckPathExists = True
                If .ShowDialog() <> DialogResult.OK Then Exit Sub
            End With
            If frmMenu.Cmdlg.FileName = "" Then
                Exit Sub
            End If
            lcfilepathFinal = frmMenu.Cmdlg.FileName
            ' File.Copy without overwrite throws when the target exists, so an existing file at
            ' the chosen path is deleted first.
            If System.IO.File.Exists(lcfilepathFinal) Then
                System.IO.File.Delete(lcfilepathFinal)
            End If
            System.IO.File.Copy(lcfilepath, lcfilepathFinal)
            System.IO.File.Delete(lcfilepath)
            System.Diagnostics.Process.Start(lcfilepathFinal)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the UI thread through Invoke from ImportCDSLData. It aborts the import worker and
    ''' sets it to Nothing, so FormClosing stops treating an import as running. It re-enables every
    ''' named item except Import, so the same file is not imported twice without a new check.
    ''' </summary>
    Private Sub setTreadgrid()
        mThreadImport.Abort()
        mThreadImport = Nothing
        picedit.Visible = False
        lblLoading.Visible = False
        Dim CNsuccessdescState As String = "99"
        Dim lcCountString As Integer
        Dim lcStartCount As Integer
        For Each FindItem As Object In BarManagerImpdata.Items
            If FindItem.name.Trim <> "" Then
                If FindItem.name <> "Import" Then
                    FindItem.Enabled = True
                End If
            End If
        Next
        ' With a "$", the text between the fourth character and the "$" is shown. For "99
        ' Done$25", InStr from 4 finds "$" at 8 and Mid(msg, 4, 4) shows "Done". Without a "$",
        ' the message is shown with "99" removed.
        If UCase(Mid(pcThreadMsg, 1, 2)) = CNsuccessdescState Then
            lcStartCount = InStr(4, pcThreadMsg, "$", CompareMethod.Text)
            If InStr(pcThreadMsg, "$", CompareMethod.Text) > 0 Then
                XtraMessageBox.Show(Me, Trim(Mid(pcThreadMsg, 4, lcStartCount - 4)), "ZENSATRO - " & Me.Text)
            Else
                XtraMessageBox.Show(Me, pcThreadMsg.ToString.Replace("99", ""), "ZENSATRO - " & Me.Text)
            End If
        Else
            XtraMessageBox.Show(Me, Trim(pcThreadMsg), "ZENSATRO - " & Me.Text)
        End If
        ' The grid shows the returned rows only on a "99" status; otherwise the grid keeps its
        ' previous contents.
        If UCase(Mid(pcThreadMsg, 1, 2)) = "99" Then
            grConMain.DataSource = pThreadData.Tables(0)
        End If
        grVwMain.OptionsBehavior.Editable = False
        grVwMain.OptionsView.ShowGroupPanel = False
        If UCase(Mid(pcThreadMsg, 1, 2)) <> CNsuccessdescState Then
            lblTSRec.Text = ""
            lblTUSRec.Text = ""
            lblTSRecno.Text = ""
            lblTUSRecno.Text = ""
        Else
            lcStartCount = InStr(4, pcThreadMsg, "$", CompareMethod.Text)
            ' The number after the first "$" past position 3 is the success count. For "99
            ' Done$25" with mnTrec = 30, the labels show 25 successful and 5 unsuccessful, and the
            ' chart gets 30, 25 and 5.
            lcCountString = Val(Mid(pcThreadMsg, lcStartCount + 1))
            lblTSRecno.Text = Trim(lcCountString)
            lblTUSRecno.Text = Trim(mnTrec - lcCountString)
            ChartBar.Visible = True
            ChartBar.Series(0).Points(0).Values(0) = mnTrec
            ChartBar.Series(0).Points(1).Values(0) = lcCountString
            ChartBar.Series(0).Points(2).Values(0) = mnTrec - lcCountString
            ChartBar.RefreshData()
        End If
    End Sub
    ''' <summary>
    ''' Validates the option, clears the counts and the chart, and opens the shared file dialog. It
    ''' keeps the bare file name in mcfile and the full path in pcSourceFile, then starts the check
    ''' thread.
    ''' </summary>
    Private Sub frmfile()
        Dim lcFrmtxt As String
        Try
            ' Checked before the dialog opens, so the import of this option never starts without a
            ' firm name.
            If cmbBulkOption.Text.Trim = "Sub Broker & BDR Sharing" And lefirm.Text = "" Then
                XtraMessageBox.Show("Please select firm", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            mcfile = ""
            mcImpErrFile = ""
            lblTRec.Text = ""
            lblTSRec.Text = ""
            lblTUSRec.Text = ""
            lblTrecno.Text = ""
            lblTSRecno.Text = ""
            lblTUSRecno.Text = ""
            picedit.Visible = False
            lblLoading.Visible = False
            ChartBar.Visible = True
            ChartBar.Series(0).Points(0).Values(0) = 0
            ChartBar.Series(0).Points(1).Values(0) = 0
            ChartBar.Series(0).Points(2).Values(0) = 0
            ChartBar.RefreshData()
            lcFrmtxt = mcImpexpOption
            Select Case lcFrmtxt
                Case "Dalvezo Bulk Import"
                    If cmbBulkOption.Text.ToString.Trim = "" Then
                        XtraMessageBox.Show(Me, "Please select Bulk Import Option", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        cmbBulkOption.Focus()
                        Exit Sub
                    Else
                        ' These values are set only for the handled option. mcImpMainOption is
                        ' sent to the line-reading procedure in checkFileFormat.
                        mcImpErrFile = "ImpRelBulkresponse.Err"
                        mcImpMainOption = "Master"
                        frmMenu.Cmdlg.Title = "Dalvezo Bulk Import "
                        frmMenu.Cmdlg.Filter = "Response|"
                        frmMenu.Cmdlg.FileName = "*.txt"
                    End If
            End Select
            frmMenu.Cmdlg.CheckFileExists = True
            frmMenu.Cmdlg.CheckPathExists = True
            If frmMenu.Cmdlg.ShowDialog = DialogResult.OK Then
                If frmMenu.Cmdlg.FileName = "" Then
                    Exit Sub
                Else
                    ' SafeFileName is the name without its folder. It names both the local copy
                    ' and the file the procedures are told to read.
                    mcfile = frmMenu.Cmdlg.SafeFileName
                End If
                pcSourceFile = frmMenu.Cmdlg.FileName
                pcTargetFile = gcLocalOutPutFolder & "\" & mcfile
                If mcfile = "" Then
                Else
                    Select Case mcImpexpOption
                        Case "Dalvezo Bulk Import"
                            setNewGrid()
                            picedit.Visible = True
                            lblLoading.Text = "Checking File ...."
                            lblLoading.Visible = True
                            ' Unlike the import worker, this thread is not marked IsBackground.
                            ' FormClosing refuses to close while it runs.
                            mThreadcheckFileFormat = New Threading.Thread(AddressOf checkFileFormat)
                            mThreadcheckFileFormat.Start()
                        Case Else
                            lblLoading.Visible = False
                    End Select
                End If
            Else
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on mThreadcheckFileFormat. It copies the picked file into the local output folder,
    ''' passes the folder and name to Ftptransfer, and asks zensatro.sp_cmreadlines to read it. The
    ''' reply goes to setcheckFileFormat on the UI thread. For a zero-length file nothing is
    ''' reported back, so the "Checking File" label stays visible.
    ''' </summary>
    Private Function checkFileFormat() As Boolean
        Dim lclcon As New LDconnection
        Dim lclsize As Double = 1
        pbThreadCheckFileFormat = True
        Try
            If pbThreadCheckFileFormat = False Then
                If Me.InvokeRequired Then
                    Me.Invoke(New MethodInvoker(AddressOf setcheckFileFormat))
                End If
            End If
            Dim lcinformation As System.IO.FileInfo = New System.IO.FileInfo(pcSourceFile)
            lclsize = lcinformation.Length
            If lclsize > 0 Then
                ' The paths are compared without case so that a file picked from the local output
                ' folder is not copied onto itself.
                If UCase(pcSourceFile) <> UCase(pcTargetFile) Then
                    FileCopy(pcSourceFile, pcTargetFile)
                End If
                Dim loDunit As New ArrayList
                Ftptransfer(gcLocalOutPutFolder, mcfile)
                With loDunit
                    .Add("ORESULT¥O¥C¥")
                    ' For this option the procedure gets blank option and main-option values. For
                    ' every other option it gets the form's option text and mcImpMainOption.
                    If mcImpexpOption = "MICR-BankDetails(UTI)" Then
                        .Add("icoption¥I¥C¥ ")
                        .Add("icimportfilename¥I¥C¥" & mcfile)
                        .Add("icmainoption¥I¥C¥ ")
                        .Add("icfiledirectory¥I¥C¥" & gcOutputfolder)
                    Else
                        .Add("icoption¥I¥C¥" & mcImpexpOption)
                        .Add("icimportfilename¥I¥C¥" & mcfile)
                        .Add("icmainoption¥I¥C¥" & mcImpMainOption)
                        .Add("icfiledirectory¥I¥C¥" & gcOutputfolder)
                    End If
                End With
                ' Writes the field directly. It is the same field that pcThreadMsg reads and that
                ' setcheckFileFormat parses.
                mcThreadMsg = ModDataCall.LD_ExecProcedure("zensatro.sp_cmreadlines", loDunit, gcUserId, gcUserPass, gcDataString(0), 1)
                If Me.InvokeRequired Then
                    Me.Invoke(New MethodInvoker(AddressOf setcheckFileFormat))
                End If
            End If
        Catch loerr As Exception
            If Me.InvokeRequired Then
                ' The exception is passed to the UI thread, so the loading indicators are hidden
                ' and the error is shown on the form's thread.
                Me.Invoke(New Action(Of Exception)(AddressOf setcheckFileFormatError), loerr)
            End If
        End Try
    End Function
    Private Sub setcheckFileFormatError(ByVal loerr As Exception)
        mThreadcheckFileFormat = Nothing
        picedit.Visible = False
        lblLoading.Visible = False
        CatchOperations(loerr, Me)
    End Sub
    ''' <summary>
    ''' Parses the check reply in the form "99" plus text with two "$"-separated numbers. The second
    ''' number becomes mnTrec. With only the first number, the reply is shown as a message and
    ''' mnTrec is 0.
    ''' </summary>
    Private Sub setcheckFileFormat()
        Dim lcval1 As Double = 0
        Dim lcval2 As Double = 0
        Dim lccntr1 As Integer
        Dim lccntr2 As Integer

        Try
            mThreadcheckFileFormat = Nothing
            picedit.Visible = False
            lblLoading.Visible = False
            ' A reply without the "99" prefix is shown from its third character, and the total is
            ' reset so Import stays disabled.
            If UCase(Mid(mcThreadMsg, 1, 2)) <> "99" Then
                XtraMessageBox.Show(Me, Mid(Trim(mcThreadMsg), 3), "ZENSATRO - " & Me.Text)
                mnTrec = 0
            End If
            If UCase(Mid(mcThreadMsg, 1, 2)) = "99" Then
                ' The length arguments are "$" positions, not differences, but Val stops at the
                ' first non-digit. For "99 12$10$", lccntr1 = 6 and lccntr2 = 9, lcval1 =
                ' Val("12$10") = 12 and lcval2 = Val("10$") = 10, so mnTrec = 10. A reply with no
                ' "$" gives a negative Mid length, and Mid throws; CatchOperations reports it.
                lccntr1 = InStr(4, mcThreadMsg, "$", CompareMethod.Text)
                lccntr2 = InStr(lccntr1 + 1, mcThreadMsg, "$", CompareMethod.Text)
                lcval1 = Val(Mid(mcThreadMsg, 4, lccntr1 - 1))
                lcval2 = Val(Mid(mcThreadMsg, lccntr1 + 1, lccntr2 - 1))
                If lcval2 > 0 Then
                    mnTrec = lcval2
                    lblTrecno.Text = mnTrec
                ElseIf lcval1 = 0 Then
                    MsgBox("File is empty, Please check the Mapping or Please Install MDAC component 2.81 if not installed ", MsgBoxStyle.Information, _
                         "ZENSATRO -  Import Master Data")
                    mnTrec = 0
                    lblTRec.Text = mnTrec
                    lblTrecno.Text = mnTrec
                Else
                    MsgBox(RTrim(Mid(mcThreadMsg, 6, Len(mcThreadMsg) - 5)), MsgBoxStyle.Information, "ZENSATRO")
                    mnTrec = 0
                    lblTRec.Text = mnTrec
                    lblTrecno.Text = mnTrec
                End If
            End If
            ChartBar.Visible = True
            If UCase(Mid(mcThreadMsg, 1, 2)) = "99" Then
                lblTRec.Text = "100 %"
                ChartBar.Series(0).Points(0).Values(0) = mnTrec
            Else
                lblTRec.Text = "   "
                ChartBar.Series(0).Points(0).Values(0) = mnTrec
            End If
            ChartBar.Series(0).Points(1).Values(0) = 0
            ChartBar.Series(0).Points(2).Values(0) = 0
            ChartBar.RefreshData()
            ' Import is enabled only when a file name is held and the check counted at least one
            ' record.
            If mcfile <> "" And mnTrec > 0 Then
                For Each FindItem As Object In BarManagerImpdata.Items
                    If FindItem.name.Trim <> "" Then
                        If FindItem.name = "Import" Then
                            FindItem.Enabled = True
                        End If
                    End If
                Next
            End If
        Catch loerror As Exception
            CatchOperations(loerror, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the grid's current rows through FrmSpreadSheet. The ItemClick handler calls this
    ''' only when the grid has rows.
    ''' </summary>
    Private Sub frmexcel()
        Try
            FrmSpreadSheet.ShowDocument(grVwMain, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns macro source text for a Workbook_Open handler. It styles row 10 across
    ''' mnexcelwidth.Count columns and every row from 11 down across the grid's visible-column
    ''' count. mnexcelwidth has to be set before the call, or reading Count throws.
    ''' </summary>
    Public Function GetExcelCode() As String
        Dim lcmacrocode As String = ""

        lcmacrocode &= "              Private Sub Workbook_Open()" & vbCrLf
        lcmacrocode &= "                  Sheets(1).Range(Sheets(1).Cells(10, 1), Sheets(1).Cells(10, " & mnexcelwidth.Count & " )).Interior.ColorIndex = 15" & vbCrLf
        lcmacrocode &= "                  Sheets(1).Range(Sheets(1).Cells(10, 1), Sheets(1).Cells(10, " & mnexcelwidth.Count & ")).Font.Name = ""Goudy Old Style"" " & vbCrLf
        lcmacrocode &= "                  Sheets(1).Range(Sheets(1).Cells(10, 1), Sheets(1).Cells(10, " & mnexcelwidth.Count & ")).Font.Bold = True" & vbCrLf
        lcmacrocode &= "                  Sheets(1).Range(Sheets(1).Cells(10, 1), Sheets(1).Cells(10, " & mnexcelwidth.Count & ")).Font.Size = 10" & vbCrLf
        lcmacrocode &= "                  Sheets(1).Range(Sheets(1).Cells(10, 1), Sheets(1).Cells(10, " & mnexcelwidth.Count & ")).Borders.LineStyle = Excel.XlLineStyle.xlContinuous" & vbCrLf
        lcmacrocode &= "                  " & vbCrLf
        lcmacrocode &= "                  " & vbCrLf
        lcmacrocode &= "                  Sheets(1).Range(Sheets(1).Cells(11, 1), Sheets(1).Cells(Sheets(1).Rows.Count, " & ((grVwMain.VisibleColumns).Count) & ")).Font.Name = ""Book Antiqua"" " & vbCrLf
        lcmacrocode &= "                  Sheets(1).Range(Sheets(1).Cells(11, 1), Sheets(1).Cells(Sheets(1).Rows.Count, " & ((grVwMain.VisibleColumns).Count) & ")).Font.Size = 8" & vbCrLf
        lcmacrocode &= "              End Sub" & vbCrLf
        Return lcmacrocode
    End Function

    ''' <summary>
    ''' Dispatches on the clicked item's ImageIndex: 0 starts the file check, 1 starts the import, 2
    ''' exports to Excel and 3 exits.
    ''' </summary>
    Private Sub BarManagerImpData_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerImpdata.ItemClick
        Try
            If e.Item.ImageIndex = 3 Then
                If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    With frmMenu
                        ' Re-enables the menu entry for this form in frmMenu and sets mbclose, so
                        ' FormClosing lets the close through.
                        .mnuDalvezoBulkImp.Enabled = True
                    End With
                    mbclose = True
                    Me.Close()
                End If
            ElseIf e.Item.ImageIndex = 0 Then

                frmfile()

            ElseIf e.Item.ImageIndex = 1 Then
                ' Everything but Exit is disabled while the import runs. setTreadgrid turns the
                ' items back on.
                For Each FindItem As Object In BarManagerImpdata.Items

                    If FindItem.name.Trim <> "" Then
                        If FindItem.name <> "Exit" Then
                            FindItem.Enabled = False
                        Else
                            FindItem.Enabled = True
                        End If
                    End If
                Next
                lblLoading.Text = "Importing File ...."
                picedit.Visible = True
                lblLoading.Visible = True
                e.Item.Enabled = False
                ' IsBackground lets the process end without waiting for this thread.
                mThreadImport = New Threading.Thread(AddressOf ImportCDSLData)
                mThreadImport.IsBackground = True
                mThreadImport.Start()
            ElseIf e.Item.ImageIndex = 2 Then
                If grVwMain.RowCount <= 0 Then
                    XtraMessageBox.Show(Me, "No Data for Excel ", "ZENSATRO - " & Me.Text)
                    Exit Sub
                Else
                    frmexcel()
                End If
            ElseIf e.Item.ImageIndex = 4 Then
            End If
        Catch ex As Exception
            ' If the click fails after the worker has started, the worker is aborted so
            ' FormClosing does not go on blocking.
            If mThreadImport IsNot Nothing AndAlso Not (mThreadImport.ThreadState = Threading.ThreadState.Aborted OrElse mThreadImport.ThreadState = Threading.ThreadState.Stopped) Then
                mThreadImport.Abort()
                mThreadImport = Nothing
            End If
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the menu form's logo and motto panels behind this form when it is maximized, and
    ''' brings them forward otherwise.
    ''' </summary>
    Private Sub frmRgrBulkimpdata_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Normal Or Me.WindowState = FormWindowState.Minimized Then
            With frmMenu
                .PicApexLogo.BringToFront()
                .PnlCntrApexlogo.BringToFront()
                .PnlApexMoto.BringToFront()
                .lblapexMoto.BringToFront()
            End With
        End If
    End Sub

    Private Sub hylnkBankMaster_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hylnkBankMaster.OpenLink
        ' The SQL comes from a procedure keyed by the selected master name, and GetDataTable runs
        ' it; an empty selection shows a prompt instead.
        If leMaster.Text.Trim <> "" Then
            Dim loDtbl As DataTable
            Dim lcSql As String = GetDisplayQuery()
            loDtbl = New DataTable
            loDtbl = GetDataTable(lcSql)
            FrmSpreadSheet.ShowDocument(loDtbl, Me, True, Nothing, Nothing, False, True, False)
        Else
            ZensatroShowMessage("Select Look Up Master for Export ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
        End If
    End Sub
    Private Sub cmbBulkOption_Validated(sender As Object, e As EventArgs) Handles cmbBulkOption.Validated
        Dim nObj As Integer
        Dim [cObj] As String
        ' SelectedIndex is zero-based and -1 with no selection, so loadmasters gets 1 for the
        ' first item and 0 when nothing is selected.
        nObj = cmbBulkOption.SelectedIndex() + 1
        [cObj] = cmbBulkOption.SelectedText.Trim
        loadmasters(nObj)
    End Sub
    Private Sub cmbBulkOption_Validating(sender As Object, e As CancelEventArgs) Handles cmbBulkOption.Validating
        ' Runs before Validated, so the firm lookup's visibility follows the option before
        ' loadmasters rebinds the master list.
        If cmbBulkOption.Text.Trim = "Sub Broker & BDR Sharing" Then
            lefirm.Visible = True
            lblFirm.Visible = True
        Else
            lefirm.Visible = False
            lblFirm.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Returns the procedure's output as query text; hylnkBankMaster_OpenLink runs it.
    ''' </summary>
    Private Function GetDisplayQuery() As String
        Dim lcName As String = leMaster.Text.Trim
        Dim lcSql As Object
        Dim llDunit As New ArrayList
        With llDunit
            .Add("oResult¥O¥C¥")
            .Add("cmastername¥i¥C¥" & lcName)
        End With
        lcSql = ModDataCall.LD_ExecProcedure("zensatro.PK_RELBULKIMPORT.sp_getmasterdetails", llDunit, gcUserId, gcUserPass, gcDataString(0), 1)
        Return lcSql
    End Function
    Private Function loadmasters(lcgetindexnumber As Integer) As String
        Dim lcSql As String
        Dim lcFile As String
        lcSql = ""
        lcFile = ""
        ' Clears the source and columns first, so the DataSource check below always rebinds for
        ' the new index rather than keeping the list from the previous option.
        leMaster.Properties.DataSource = Nothing
        leMaster.Properties.Columns.Clear()
        Try
            With leMaster
                If .Properties.DataSource Is Nothing Then
                    lcSql &= "Select  tblbulkmasters.nindex as ""INDEX"" ,tblbulkmasters.cmastername as ""MASTER"" from tblbulkmasters "
                    ' Lists only the masters whose nindex equals the option's one-based position
                    ' in cmbBulkOption.
                    lcSql += "where tblbulkmasters.nindex = '" & lcgetindexnumber & "' "
                    lcSql &= "order by tblbulkmasters.nindex "
                    .Properties.DataSource = ModDataCall.LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcFile).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MASTER", 20, "MASTER"))
                    .Properties.DisplayMember = "MASTER"
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function
End Class

' Drives a bulk sub-brokerage screen whose Load event disables the edit, save, import and transmit
' controls and fills the main grid with authorised customers from LoadMainGrid. Keyboard shortcuts
' in the KeyDown handler click the form's buttons, and Escape resets the screen through
' ResetScreenControls, ClearSubBrokerageFields and a long list of control resets. Closing is gated
' on mbExitRequested, so the window stays open until that flag is True, and every allowed close
' trims the process working set first. With Option Compare Text, string comparisons in this file,
' such as the empty check in LoadMainGrid, ignore case.
Option Compare Text

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Registrator
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports CCMService.Common


Partial Public Class frmBulkSubBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each of the following properties exposes a typed backing field as Object and converts on
    ''' assignment with CStr, CBool or CType, so assigning a value that cannot convert raises an
    ''' InvalidCastException at the setter rather than later.
    ''' </summary>
    Private Property StringValue1 As Object
        Get
            Return c4686e4f8d811497081f8ae666224f701
        End Get
        Set(value As Object)
            c4686e4f8d811497081f8ae666224f701 = CStr(value)
        End Set
    End Property
    Private Property StringValue2 As Object
        Get
            Return c4a66991aa89f1f9851c533b213a5e0f0
        End Get
        Set(value As Object)
            c4a66991aa89f1f9851c533b213a5e0f0 = CStr(value)
        End Set
    End Property
    Private Property BooleanValue As Object
        Get
            Return c622d75ac70da6b79ea245967ba375c08
        End Get
        Set(value As Object)
            c622d75ac70da6b79ea245967ba375c08 = CBool(value)
        End Set
    End Property
    Private Property StringValue3 As Object
        Get
            Return mcImportResult
        End Get
        Set(value As Object)
            mcImportResult = CStr(value)
        End Set
    End Property
    Private Property DataSetValue As Object
        Get
            Return c15aa92fe2701e1e099138eff12ec8a13
        End Get
        Set(value As Object)
            c15aa92fe2701e1e099138eff12ec8a13 = CType(value, DataSet)
        End Set
    End Property
    Private Property StringValue4 As Object
        Get
            Return c378ed17066b6854eea6e25c6c067e275
        End Get
        Set(value As Object)
            c378ed17066b6854eea6e25c6c067e275 = CStr(value)
        End Set
    End Property
    ''' <summary>
    ''' Cancelling here blocks every close path, including the title-bar button, Alt+F4 and
    ''' Me.Close, until mbExitRequested is True; only then is the working set trimmed before the
    ''' form goes.
    ''' </summary>
    Private Sub frmBulkSubBrokerage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (mbExitRequested = False) Then
            e.Cancel = True
            Exit Sub
        End If
        SetWorkingSet()
    End Sub

    ''' <summary>
    ''' Each limit is lowered by one from its current value, max before min, through the Process
    ''' working-set properties; any failure, such as a conversion or permission error, is swallowed
    ''' so closing is never stopped by it.
    ''' </summary>
    Public Sub SetWorkingSet()
        Try
            Dim objProcess As Process = Process.GetCurrentProcess()
            objProcess.MaxWorkingSet = CType(CInt(objProcess.MaxWorkingSet) - 1, IntPtr)
            objProcess.MinWorkingSet = CType(CInt(objProcess.MinWorkingSet) - 1, IntPtr)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmBulkSubBrokerage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Dim idlecmdkeycode As Object = Keys.ControlKey
            ' Escape asks before wiping anything; answering No leaves every control and grid
            ' exactly as it was.
            If e.KeyCode = Keys.Escape Then
                Dim ans As String
                ans = XtraMessageBox.Show("You Want to refresh this Screen??" + Me.Text, "AskMe", MessageBoxButtons.YesNo)
                If ans = vbYes Then
                    ' After the shared resets, the firm lookup is re-enabled while branch,
                    ' business rule and all action buttons except Refresh are disabled, and the
                    ' exchange, client and main grids lose their data sources, giving the same
                    ' starting state as Load except that the main grid stays empty until reloaded.
                    ResetScreenControls()
                    ClearSubBrokerageFields()
                    leldfirmname.EditValue = Nothing
                    ccboBranch.EditValue = Nothing
                    ctxtFamilyCodeFrom.Text = ""
                    ctxtFamilyCodeTo.Text = ""
                    ntxtFromClient.Text = ""
                    ntxtToClient.Text = ""
                    leldfirmname.Enabled = True
                    ccboBranch.Enabled = False
                    nchkFamilyCode.Checked = True
                    nchkEntireClient.Checked = True
                    nchkBusinessRule.Checked = False
                    nchkBusinessRule.Enabled = False
                    nchkFamilyCode.Enabled = True
                    nchkEntireClient.Enabled = True
                    btnTransmitInLD.Enabled = False
                    cmdEdit.Enabled = False
                    cmdsave.Enabled = False
                    cmdImportClientList.Enabled = False
                    cmdRefresh.Enabled = True
                    grConExchange.DataSource = Nothing
                    grConClientList.DataSource = Nothing
                    nchkSelectAllClient.CheckState = CheckState.Unchecked
                    grConMain.DataSource = Nothing
                    leBulkfirm.EditValue = Nothing
                    btnBulkImportFile.Enabled = False
                    btnBulkSelectFile.Enabled = False
                ElseIf ans = vbNo Then
                    Exit Sub
                End If
            ElseIf e.Control = True Then
                ' KeyValue carries the key code of the pressed key, which for letter keys is the
                ' upper-case code, for example 82 for R.
                If e.KeyValue = Asc("R") Or e.KeyValue = Asc("r") Then
                    cmdRefresh.PerformClick()
                    Exit Sub
                End If
                If e.KeyValue = Asc("S") Or e.KeyValue = Asc("s") Then
                    cmdsave.PerformClick()
                    Exit Sub
                End If

                If e.KeyValue = Asc("X") Or e.KeyValue = Asc("x") Then
                    ' The exit button's handler runs first, then the process trim, collection,
                    ' close, and dispose once closing is allowed.
                    cmdexit.PerformClick()
                    ' Trim, collection and Close run whatever the exit button's handler decided,
                    ' but Close is cancelled by FormClosing unless mbExitRequested was set.
                    SetWorkingSet()
                    GC.Collect()
                    Me.Close()
                    ' Disposal is guarded by the same flag, since a cancelled close leaves the
                    ' form on screen and it must stay usable.
                    If mbExitRequested = True Then
                        Dispose(True)
                    End If
                    Exit Sub
                End If

                If e.KeyValue = Asc("E") Or e.KeyValue = Asc("e") Then
                    cmdEdit.PerformClick()
                    Exit Sub
                End If

                If e.KeyValue = Asc("I") Or e.KeyValue = Asc("i") Then
                    cmdImportClientList.PerformClick()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            ' Every error raised by a shortcut or by the reset is routed to CatchException with
            ' this form, so the key press itself never throws.
            CatchException(ex, Me)
        End Try
    End Sub

    Private Sub frmBulkSubBrokerage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.WindowState = FormWindowState.Maximized
            ' The close button is disabled on the window handle, leaving Ctrl+X and the exit
            ' button as the intended ways out.
            LD_DisableCloseButton(Me.Handle)

            Me.Top = 0
            Me.Left = 0
            grVwClientList.OptionsBehavior.Editable = False
            grVwExchange.OptionsBehavior.Editable = False
            leldfirmname.Visible = True
            ccboBranch.Enabled = False
            ' Formatting Now as text and assigning it back converts it to a date with the time of
            ' day dropped.
            dtxtsubbrokolddate.DateTime = Format(Now, "dd/MMM/yyyy")

            cmdEdit.Enabled = False
            cmdsave.Enabled = False
            cmdImportClientList.Enabled = False
            nchkSelectAllExch.Enabled = False
            nchkSelectAllClient.Enabled = False
            btnTransmitInLD.Enabled = False
            ' ResetScreenControls runs before the individual trade-type fields are disabled, so
            ' those Enabled settings are the ones that stand after Load.
            ResetScreenControls()

            ctxtldcashsegment.Enabled = False
            ctxtldfuturestrades.Enabled = False
            ctxtldoptiontrades.Enabled = False
            nchkBusinessRule.Enabled = False
            ctxtldNIFTYTrades.Enabled = False
            ctxtldBankTrades.Enabled = False
            ctxtLDStocktrades.Enabled = False
            ctxtldslbmtrade.Enabled = False
            picedit.Visible = False
            btnBulkSelectFile.Enabled = False
            btnBulkImportFile.Enabled = False
            ' The grid is filled last, after all controls are in their disabled starting state.
            LoadMainGrid()
        Catch ex As Exception
            CatchException(ex, Me)
        End Try
    End Sub
    Private Sub LoadMainGrid()
        Dim dt As New DataTable
        Dim oconnection As New LDconnection
        Dim sSQLString As String = ""
        Dim sProcedureName As String = ""

        Try

            ' Only customers whose cust_auth_user is 'A' and whose cust_auth_by is filled are
            ' listed, four columns in this order.
            sSQLString = "Select CUST_CLIENT_CODE,CUST_NAME1,CUST_MOBILE_PAGER,CUST_CLIENT_STATUS From Customers Where cust_auth_user = 'A' and  cust_auth_by is not null"

            cc74b06ac9eee7bb0349215336ad3bb91 = "Grid Main"

            ' When ce4dc038864d223403afc3866e268177f is empty, a random clause is appended and the
            ' SQL is encrypted with CommonCryptoEngine before running; otherwise the plain text is
            ' sent with that value as RunSelectQuery's second argument.
            If ce4dc038864d223403afc3866e268177f = "" Then
                ' Rnd returns a Single from 0 up to but not including 1, so the appended clause
                ' ends in a value such as 0.7055475 and the SQL text differs on each load.
                c9e1d9eb1ef70a0b2b9ab74a7f540f22d = CStr(Rnd())
                sSQLString = sSQLString & " and 1|1 = " & c9e1d9eb1ef70a0b2b9ab74a7f540f22d
                CCMService.Common.Logger.WriteLog(LogCategory.Query, "Original:" & sSQLString)
                sSQLString = CCMService.Common.CommonCryptoEngine.EncryptSql(sSQLString, "<sql-encryption-key>")
                CCMService.Common.Logger.WriteLog(LogCategory.Query, "Encrypted:" & sSQLString)
            End If

            dt = RunSelectQuery(sSQLString, ce4dc038864d223403afc3866e268177f)
            ' Binding the DefaultView lets the grid sort and filter without changing the
            ' underlying table.
            Me.grConMain.DataSource = dt.DefaultView

            grVwMain.OptionsBehavior.Editable = False
            grVwMain.OptionsView.ShowGroupPanel = False
            oconnection = Nothing

            ' Widths are set by position, so they assume the four columns of the select above;
            ' reordering or dropping a column in the query would resize the wrong one or fail on a
            ' missing index.
            With grVwMain
                .Columns(0).Width = 30
                .Columns(1).Width = 30
                .Columns(2).Width = 90
                .Columns(3).Width = 30
            End With

        Catch ex As Exception
            ' A failed query or binding is passed to CatchException, leaving the grid unbound or
            ' showing whatever it held before.
            CatchException(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' Empties all four sub-broker slots, covering codes, names, jobbing, delivery, options,
    ''' futures, volume and SLBM rates, plus the trade-type fields.
    ''' </summary>
    Private Sub ClearSubBrokerageFields()
        lblsubbroker1name.Text = ""
        lblsubbroker2name.Text = ""
        lblsubbroker3name.Text = ""
        lblsubbroker4name.Text = ""
        ctxtsubcode1.Text = ""
        ctxtsubcode2.Text = ""
        ctxtldsubcode3.Text = ""
        ctxtldsubcode4.Text = ""
        ntxtjobbing1.Text = ""
        ntxtjobbing2.Text = ""
        ntxtjobbing3.Text = ""
        ntxtjobbing4.Text = ""
        ntxtdelivery1.Text = ""
        ntxtdelivery2.Text = ""
        ntxtdelivery3.Text = ""
        ntxtdelivery4.Text = ""
        ntxtoptions1.Text = ""
        ntxtoptions2.Text = ""
        ntxtoptions3.Text = ""
        ntxtoptions4.Text = ""
        ntxtfutures1.Text = ""
        ntxtfutures2.Text = ""
        ntxtfutures3.Text = ""
        ntxtfutures4.Text = ""
        ctxtvolbrokerage1.Text = ""
        ctxtvolbrokerage2.Text = ""
        ctxtvolbrokerage3.Text = ""
        ctxtvolbrokerage4.Text = ""
        ntxtslbm1.Text = ""
        ntxtslbm2.Text = ""
        ntxtslbm3.Text = ""
        ntxtslbm4.Text = ""
        ctxtldslbmtrade.Text = ""
        ctxtldcashsegment.Text = ""
        ctxtldfuturestrades.Text = ""
        ctxtldoptiontrades.Text = ""
        ctxtldNIFTYTrades.Text = ""
        ctxtldBankTrades.Text = ""
        ctxtLDStocktrades.Text = ""
        ctxtldslbmtrade.Text = ""
        ' Percentage fields are reset to "0" rather than blank, unlike the rate fields above, so
        ' they always hold a numeric text after a clear.
        lejobbing1per.Text = "0"
        leoptions1per.Text = "0"
        lefutures1per.Text = "0"
        ledelivery1per.Text = "0"
        lejobbing2per.Text = "0"
        leoptions2per.Text = "0"
        lefutures2per.Text = "0"
        ledelivery2per.Text = "0"
        lejobbing3per.Text = "0"
        leoptions3per.Text = "0"
        lefutures3per.Text = "0"
        ledelivery3per.Text = "0"
        lejobbing4per.Text = "0"
        leoptions4per.Text = "0"
        lefutures4per.Text = "0"
        ledelivery4per.Text = "0"
        leslbm1per.Text = "0"
        leslbm2per.Text = "0"
        leslbm3per.Text = "0"
        leslbm4per.Text = "0"
        ' All four sub-broker flags and the select-all exchanges box are cleared, so nothing stays
        ' selected from the previous client.
        chksubrokflag1.Checked = False
        chksubrokflag2.Checked = False
        chksubrokflag3.Checked = False
        chksubrokflag4.Checked = False
        nchkSelectAllExch.Checked = False
        ' The old date goes back to today with no time of day, while the validity date is left
        ' empty for the user to enter.
        dtxtsubbrokolddate.DateTime = Format(Now, "dd/MMM/yyyy")
        dtxtsubbrokvaliddate.Text = ""
    End Sub

End Class

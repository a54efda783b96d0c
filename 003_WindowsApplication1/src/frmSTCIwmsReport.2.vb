' Collects export filters on a DevExpress form, passes them with a select over a temporary client
' table to the stored procedure Sp_ccmJavelineexport, and shows the returned rows in a grid. Load
' builds a Save/Excel/Exit toolbar and reads the default firm and the LDOUTPUT directory over the
' cmldlink database link, filling the fields that Save later sends. Toolbar clicks go through
' private events to separate handlers. The window can only close through the Exit handler, because
' FormClosing cancels every close until IsExiting is set.
Option Compare Text
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Public Class frmSTCIwmsReport
    'Variable Declarations

    Dim moLDToolBar As New LDToolBar
    Dim moLdconn As New LDconnection
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    Dim mCucat As String
    Private Event frmRefresh()
    Private Event frmSave()
    Private Event frmExcel()
    Private Event frmExit()
    ''' <summary>
    ''' Set True only after the user confirms Exit; until then FormClosing cancels the close.
    ''' </summary>
    Private IsExiting As Boolean
    Dim FirmNumber As String = String.Empty
    ''' <summary>
    ''' The three file names are rebuilt from the clock on every Save, so each run sends new names
    ''' to the procedure.
    ''' </summary>
    Dim mcwmsSuccessFile As String = ""
    Dim mcwmsErrorFile As String = ""
    Dim mcwmsLedgerFile As String = ""
    Dim ltmstring As String = ""
    Dim lcfile As String = ""
    Dim lcgeneratefile As String = ""
    Dim mldoutput As String = ""
    Dim mcImpexpOption As String = ""
    Dim mcThreadMsg As String = ""
    Dim moThreadData As DataSet
    ''' <summary>
    ''' The wait form is shown before the controls are built; Load clears it at the end of its Try
    ''' block.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Typed Object but backed by a String; the setter runs CStr, so Save can apply Mid to it
    ''' directly.
    ''' </summary>
    Private Property pcThreadMsg As Object
        Get
            Return mcThreadMsg
        End Get
        Set(value As Object)
            mcThreadMsg = CStr(value)
        End Set
    End Property
    ''' <summary>
    ''' The setter casts with CType, so assigning anything other than a DataSet raises an
    ''' InvalidCastException.
    ''' </summary>
    Private Property pThreadData As Object
        Get
            Return moThreadData
        End Get
        Set(value As Object)
            moThreadData = CType(value, DataSet)
        End Set
    End Property
    Private Sub frmSTCIwmsReport_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then
            e.Cancel = True
            Return
        End If
    End Sub
    Private Sub frmSTCIwmsReport_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Procedure For Disable Close Button
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        'Format the form position
        '----------------------------------------
        Me.Top = 0
        Me.Left = 0
        Dim loAlControls As ArrayList
        Try
            'Call toolbar body
            '-----------------
            loAlControls = New ArrayList
            With loAlControls
                ' Each entry is a caption, a "$" separator and the icon's integer value; the
                ' ampersand marks the access key.
                .Add("&Save" & "$" & CInt(AppcontrolBarIcon.Save))
                .Add("&Excel" & "$" & CInt(AppcontrolBarIcon.Excel))
                .Add("E&xit" & "$" & CInt(AppcontrolBarIcon.Exit))
            End With
            'Call Sub Proccedure for Make Buttons in toolBar
            '-----------------------------------------------
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, loAlControls)
            dLedgerDate.DateTime = Today
            ' Both lookups must run before any Save, because FirmNumber and mldoutput are sent as
            ' procedure parameters.
            GetCurrentFirm()
            GetLDoutputFolder()
            WaitForm.Instance("Loading...", Me) = False
        Catch loExp As Exception
            CatchOperations(loExp, Me)
        End Try

    End Sub
    Private Sub BarManager_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        'Fire the event according to user choice 
        '----------------------------------------
        Try
            ' Option Compare Text makes these name matches case-insensitive; an unmatched name
            ' raises no event.
            Select Case e.Item.Name
                Case "Save"
                    RaiseEvent frmSave()
                Case "Excel"
                    RaiseEvent frmExcel()
                Case "Exit"
                    RaiseEvent frmExit()
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmSTCIwmsReport_frmExit() Handles Me.frmExit
        Dim lDres As Integer
        'close the window
        '----------------
        lDres = XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo)
        ' IsExiting must be True before Me.Close, or FormClosing cancels the close; the menu
        ' entries, including this report's own, are re-enabled first.
        If lDres = Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            With WindowsApplication1.frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuSTCIwmsReport.Enabled = True
            End With
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, WindowsApplication1.frmMenu.mnuSTCIwmsReport)
            Me.Close()
        End If
    End Sub
    Private Sub frmSTCIwmsReport_frmExcel() Handles Me.frmExcel
        FrmSpreadSheet.ShowDocument(grVwSTCIwms, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    Private Sub GetCurrentFirm()
        Dim lcsql As String
        Dim dt As DataTable
        Try
            ' MAX makes the query return exactly one row, so the row check nearly always passes;
            ' when no parameter row joins a firm, the value is null and is passed through
            ' CheckForNull.
            lcsql = "select  nvl(max(cdefaultfirm),null)   from tblparameter " & _
                    " inner join tblfirmcreation@cmldlink on tblparameter.cdefaultfirm = " & _
                    "                                        tblfirmcreation.cuserfirmcode "
            dt = GetDataTable(lcsql)
            If dt.Rows.Count > 0 Then
                FirmNumber = CheckForNull(Of String)(dt.Rows(0)(0))
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub GetLDoutputFolder()
        Dim lcsql As String = ""
        Dim dt As New DataTable
        Try
            dt = Nothing

            lcsql = ""
            ' The filter pins directory_name to 'LDOUTPUT', so mldoutput becomes "LDOUTPUT" when
            ' that SYS directory exists and otherwise stays empty.
            lcsql = lcsql + "select directory_name as VALUE from dba_directories@cmldlink where dba_directories.directory_name='LDOUTPUT' and owner='SYS' "
            dt = GetDataTable(lcsql)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    mldoutput = dt.Rows(0)("VALUE").ToString.Trim
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmSTCIwmsReport_frmSave() Handles Me.frmSave
        'Code For Save 
        '--------------

        Dim lcExecCode As String = ""
        Dim ldsDataSource As DataSet = New DataSet
        Dim lcProcName As String = ""
        Dim lActionValue As String
        Dim lcretmessage As String = ""
        Dim alParameters As New ArrayList
        Dim alParamcaption As New ArrayList
        Dim moDataTable As New DataTable
        Dim loConn As New LDconnection
        Dim protomdata As New DataTable
        Dim lcsql As String = ""
        ' The pattern repeats the seconds, so a save at 14:05:09 gives "14050909.txt" and names
        ' such as "CCM_Success_14050909.txt".
        ltmstring = Format(Now(), "HHmmssss") & ".txt"
        mcwmsSuccessFile = "CCM_Success_" & ltmstring
        mcwmsErrorFile = "CCM_Error_" & ltmstring
        mcwmsLedgerFile = "CCM_Ledger_" & ltmstring
        Dim strSearch As String
        Dim dt As DataTable
        Dim lcret As String
        Dim lctemp As String
        Dim lcstring As String
        Dim lcsql1 As String
        Dim dt1 As DataTable
        Dim colid As String
        Dim msg As String
        Dim qrystr As String
        Dim choice As String
        alParamcaption = New ArrayList
        moDataTable = New DataTable
        alParameters = New ArrayList
        ' The DialogResult is stored as its integer text and compared with vbYes, vbNo and
        ' vbCancel, which share the same values.
        choice = CInt(XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel))
        If choice = vbYes Then
            lcExecCode &= " "
            lcExecCode &= " select tbltempclJavelinedetails.CCLIENTCODE as ""CCLIENTCODE"",tbltempclJavelinedetails.CTERMCODE as ""CTERMCODE"",tbltempclJavelinedetails.CCLIENTNAME as ""CCLIENTNAME"","
            lcExecCode &= "  tbltempclJavelinedetails.CBRANCHCODE as ""CBRANCHCODE"",tbltempclJavelinedetails.CFAMILYCODE as ""CFAMILYCODE"",tbltempclJavelinedetails.CSUBFAMILY as ""CSUBFAMILY"","
            lcExecCode &= "  tbltempclJavelinedetails.CTEAMLEADERCODE as ""CTEAMLEADERCODE"",tbltempclJavelinedetails.CRELATIONSHIPCODE as ""CRELATIONSHIPCODE"",tbltempclJavelinedetails.CDEALERCODE as ""CDEALERCODE"","
            lcExecCode &= "  tbltempclJavelinedetails.CINTRODUCERCODE as ""CINTRODUCERCODE"",tbltempclJavelinedetails.CINTERNALCODE as ""CINTERNALCODE"",tbltempclJavelinedetails.CDPID as ""CDPID"","
            lcExecCode &= "  tbltempclJavelinedetails.CDPCODE as ""CDPCODE"",tbltempclJavelinedetails.CDPWSMFLAG as ""CDPWSMFLAG"",tbltempclJavelinedetails.CBANKACCOUNTNUMBER as ""CBANKACCOUNTNUMBER"","
            lcExecCode &= "  tbltempclJavelinedetails.CBANKWSMFLAG as ""CBANKWSMFLAG"",tbltempclJavelinedetails.NPRODUCTCODE as ""NPRODUCTCODE"",tbltempclJavelinedetails.NDPPRODUCTCODE as ""NDPPRODUCTCODE"","
            lcExecCode &= "  tbltempclJavelinedetails.NBANKPRODUCTCODE as ""NBANKPRODUCTCODE"",tbltempclJavelinedetails.C2OR3INONE as ""C2OR3INONE"",tbltempclJavelinedetails.NLEDBAL as ""NLEDBAL"""

            ' "¥" separates the query text from the result name "FailTrades" inside the single
            ' caption entry.
            lcExecCode &= " from ldbo.tbltempclJavelinedetails@cmldlink" & "¥" & "FailTrades"


            With alParameters
                .Add("Oresult" & "¥" & "O" & "¥" & "C" & "¥" & "")
                .Add("icfirmnumber" & "¥" & "I" & "¥" & "C" & "¥" & FirmNumber)
                .Add("icfinancialyear" & "¥" & "I" & "¥" & "C" & "¥" & gcFinancialyear)
                ' Check boxes are sent as 1 or 0.
                .Add("inentiredate" & "¥" & "I" & "¥" & "N" & "¥" & IIf(chkEntireDate.Checked, 1, 0))
                .Add("inModifieddate" & "¥" & "I" & "¥" & "N" & "¥" & IIf(chkModifiedDate.Checked, 1, 0))

                ' Under Option Compare Text, "yes" also counts; any other text, including an empty
                ' combo, sends 0.
                .Add("inActiveclients" & "¥" & "I" & "¥" & "N" & "¥" & IIf(CmbActiveInAct.Text = "Yes", 1, 0))
                .Add("indpwmsflag" & "¥" & "I" & "¥" & "N" & "¥" & IIf(CmbWmsFlag.Text = "Yes", 1, 0))
                .Add("inbankwmsflag" & "¥" & "I" & "¥" & "N" & "¥" & IIf(CmbWmsBankFlag.Text = "Yes", 1, 0))
                .Add("ic2or3inone" & "¥" & "I" & "¥" & "C" & "¥" & CmbClientType.Text.Trim)
                ' Dates go out as two-digit day, abbreviated month name from the current culture,
                ' and four-digit year.
                .Add("idStartdate" & "¥" & "I" & "¥" & "D" & "¥" & ddpFromDate.DateTime.ToString("dd-MMM-yyyy"))
                .Add("idEnddate" & "¥" & "I" & "¥" & "D" & "¥" & ddpTodate.DateTime.ToString("dd-MMM-yyyy"))
                .Add("idledgerdate" & "¥" & "I" & "¥" & "D" & "¥" & dLedgerDate.DateTime.ToString("dd-MMM-yyyy"))
                .Add("icwmssuccessfile" & "¥" & "I" & "¥" & "C" & "¥" & mcwmsSuccessFile)
                .Add("icwmserrorfile" & "¥" & "I" & "¥" & "C" & "¥" & mcwmsErrorFile)
                .Add("icwmsledgerfile" & "¥" & "I" & "¥" & "C" & "¥" & mcwmsLedgerFile)
                ' Only the directory name read at load is sent, never a file-system path.
                .Add("icFiledirectory" & "¥" & "I" & "¥" & "C" & "¥" & mldoutput)
                ' Any scheduler text other than "Auto-Scheduler" sends "N".
                .Add("icAutoscheduler" & "¥" & "I" & "¥" & "C" & "¥" & IIf(CmbScheduler.Text = "Auto-Scheduler", "Y", "N"))
            End With
            alParamcaption.Add(lcExecCode)
            ' lcretmessage is read after the call as the procedure's message.
            ldsDataSource = LD_ExecProcedureTemp("Sp_ccmJavelineexport", alParameters, 1, alParamcaption, lcretmessage)
            pThreadData = ldsDataSource
            pcThreadMsg = lcretmessage
            ' The grid is bound only when the message begins with "99"; otherwise it keeps
            ' whatever source it had before.
            If UCase(Mid(pcThreadMsg, 1, 2)) = "99" Then
                grConSTCIwms.DataSource = pThreadData.Tables(0)
            End If
            ' These steps run whatever the message was: the grid becomes read-only, the toolbar is
            ' updated for "Save" and the form's controls are locked.
            grVwSTCIwms.OptionsBehavior.Editable = False
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
        ElseIf choice = vbNo Then
            ' Choosing No unlocks the controls so the filters can be edited and saved again.
            moLdcommFunc.LD_EnableChange(Me, True)
            mCucat = "X"
        ElseIf choice = vbCancel Then
            ' Cancel clears and locks the controls, then disables Save and enables every other
            ' toolbar item.
            mCucat = "X"

            moLdcommFunc.LD_ClearControls(Me)


            moLdcommFunc.LD_EnableChange(Me, False)

            ' Items are handled as Object, so name and enabled are resolved at run time.
            For Each modtoolbar As Object In brMainMenu.Items
                If modtoolbar.name = "Save" Then
                    modtoolbar.enabled = False
                Else
                    modtoolbar.enabled = True
                End If
            Next
        End If
    End Sub
    Private Sub frmSTCIwmsReport_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'Code For Key board Short Key 
        '-----------------------------
        Try
            Dim loctrl As Object = Keys.ControlKey
            Dim choice As String
            ' Escape asks before clearing; Yes unlocks the controls, clears them and unbinds the
            ' grid, and No leaves everything unchanged.
            If e.KeyCode = Keys.Escape Then
                choice = XtraMessageBox.Show("Clear Form Details", "ZENSATRO - STCI WMS Report", MessageBoxButtons.YesNo)
                If choice = Windows.Forms.DialogResult.Yes Then
                    moLdcommFunc.LD_EnableChange(Me, True)
                    moLdcommFunc.LD_ClearControls(Me)
                    grConSTCIwms.DataSource = Nothing
                ElseIf choice = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Both boxes checked enables the date range, Entire only disables it, and neither enables it;
    ''' Modified only falls through and leaves the pickers as they were.
    ''' </summary>
    Private Sub chkEntireDate_CheckedChanged(sender As Object, e As EventArgs) Handles chkEntireDate.CheckedChanged
        If chkEntireDate.Checked = True And chkModifiedDate.Checked = True Then
            ddpFromDate.Enabled = True
            ddpTodate.Enabled = True
        ElseIf chkEntireDate.Checked = True And chkModifiedDate.Checked = False Then
            ddpFromDate.Enabled = False
            ddpTodate.Enabled = False
        ElseIf chkEntireDate.Checked = False And chkModifiedDate.Checked = False Then
            ddpFromDate.Enabled = True
            ddpTodate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only two cases act here: both checked enables the date range, and Entire checked with
    ''' Modified unchecked disables it. Checking Modified alone leaves the pickers unchanged.
    ''' </summary>
    Private Sub chkModifiedDate_CheckedChanged(sender As Object, e As EventArgs) Handles chkModifiedDate.CheckedChanged
        If chkModifiedDate.Checked = True And chkEntireDate.Checked = True Then
            ddpFromDate.Enabled = True
            ddpTodate.Enabled = True
        ElseIf chkModifiedDate.Checked = False And chkEntireDate.Checked = True Then
            ddpFromDate.Enabled = False
            ddpTodate.Enabled = False
        End If
    End Sub
End Class

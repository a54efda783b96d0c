' Drives a report screen that gathers filter choices and runs a stored procedure to fill a grid.
' On Load, the form reads one lookup value into vAccCodeNo and one registry flag into SPrmode, and
' the save handler later passes both as procedure parameters. The toolbar's item clicks raise
' private events, and the handlers for those events display, export or exit. The form can only
' close through the exit path, because FormClosing cancels every close until exitForm sets
' SuspendAutoRefreshEvent. Option Compare Text makes every string "=" and Select Case here
' case-insensitive, so a combo text of "yes" counts as "Yes".
Option Compare Text
Partial Public Class frmSTCIwmsReport
    Dim clsTool As New LDToolBar
    Dim LD_con As New LDconnection
    Dim dtb As New DataTable
    Dim comFun As New LDcommonFunctions
    Dim vAccCodeNo As String = String.Empty
    Dim sqy As String = ""
    Dim SAnsi As String = ""
    Dim Sgsm As String = ""
    Dim SPaybat As String = ""
    Dim SStDate As String = ""
    Dim SMcode As String = ""
    Dim SPrmode As String = ""
    Dim SPTerm As String = ""
    Dim SLedDate As String = ""
    ''' <summary>
    ''' Stays False until the user confirms exit, and while it is False, FormClosing refuses to
    ''' close the form.
    ''' </summary>
    Dim SuspendAutoRefreshEvent As Boolean
    Dim ds As DataSet
    Dim vstatus As String

    Private Event NewRecord()
    Private Event SaveRecord()
    Private Event RefreshRecord()
    Private Event ExitRecord()

    Public Sub New()
        ' The wait form is shown before the controls are built, and Load hides it again only after
        ' its setup steps succeed.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmSTCIwmsReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If SuspendAutoRefreshEvent = False Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub
    Private Sub frmSTCIwmsReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Closing is disabled here, so the toolbar exit item is the only path that sets the flag
        ' FormClosing needs.
        comFun.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0 : Me.Left = 0
        Try
            Dim objImagesToAttach As New ArrayList
            With objImagesToAttach
                .Add("new_16x16.png")
                .Add("save_16x16.png")
                .Add("exit.ico")
            End With
            clsTool.LD_ToolBar(Me, brMainMenu, Bar1, objImagesToAttach)
            dLedgerDate.DateTime = Format(Today, "dd/MMM/yyyy")
            ' These two lookups must run before any save, since reportDisplay reads the values
            ' they store.
            Client_Type()
            combo_value()
            WaitForm.Instance("", Nothing) = False
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "itmSave"
                    RaiseEvent SaveRecord()
                ' The item named itmDelete exports the grid rather than deleting anything.
                Case "itmDelete"
                    RaiseEvent RefreshRecord()
                Case "itmCancel"
                    RaiseEvent ExitRecord()
            End Select
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub exitForm() Handles Me.ExitRecord
        Dim msgRes As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("EXITMESSAGE", "CAPTION" + Me.Text, MessageBoxButtons.YesNo)
        Select Case msgRes
            Case Windows.Forms.DialogResult.Yes
                ' This flag must be set before Me.Close, or FormClosing would cancel the close.
                SuspendAutoRefreshEvent = True
                frmMenu.mnucompparameter.Enabled = True
                frmMenu.mnCompany.Enabled = True
                frmMenu.mnumandatory.Enabled = True
                frmMenu.mnuResetDisplay.Enabled = True
                frmMenu.mnuSTCIwmsReport.Enabled = True
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuSTCIwmsReport)
                Me.Close()
            Case Else
                Exit Sub
        End Select
    End Sub
    Private Sub refreshForm() Handles Me.RefreshRecord
        GridExport(grVwSTCIwms, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    Private Sub Client_Type()
        Try
            ' These locals shadow the fields of the same names, so the form-level sqy and dtb are
            ' left unchanged.
            Dim sqy As String = "SELECT L.LOOKUP_VAL FROM LOOKUPS L WHERE LOOKUP_TYPE='ClientType' and LOOKUP_ACR=1"
            Dim dtb As DataTable = LD_readData(sqy, Nothing)
            If dtb.Rows.Count > 0 Then
                vAccCodeNo = LD_CheckNull(Of String)(dtb.Rows(0).Item(0))
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
    Private Sub combo_value()
        Dim sqy As String = ""
        Dim dtb As New DataTable
        Try
            dtb = Nothing : sqy = ""
            sqy = sqy & "Select Curr_Scheduler_Pymnt_Flag from registry R"
            dtb = LD_readData(sqy, Nothing)
            If dtb IsNot Nothing Then
                Select Case dtb.Rows.Count
                    Case Is > 0
                        SPrmode = dtb.Rows(0)("Curr_Scheduler_Pymnt_Flag").ToString.Trim
                End Select
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the SaveRecord event by asking Yes/No/Cancel: Yes runs the stored procedure and
    ''' locks the form, No unlocks the controls for editing, and Cancel clears and locks them with
    ''' only Save disabled.
    ''' </summary>
    Private Sub reportDisplay() Handles Me.SaveRecord
        Dim sqy As String = ""
        Dim dtd As New DataSet
        Dim ipara As New ArrayList
        Dim iErr As New ArrayList
        Dim dty As New DataTable
        Dim con1 As New LDconnection
        Dim iID As New DataTable
        Dim body As String = ""
        ' SStDate is the current date followed by a fixed character sequence, and the next three
        ' fields each get the same prefix sequence followed by SStDate, so all three hold
        ' identical text.
        SStDate = Format(Now, "dd/MMM/yyyy") + Chr(32) + Chr(35) + Chr(51) + Chr(57) + Chr(58) + Chr(53) + Chr(56)
        SAnsi = Chr(32) + Chr(35) + Chr(51) + Chr(49) + Chr(58) + Chr(50) + Chr(57) + Chr(35) + Chr(32) + Chr(32) + Chr(83) + Chr(84) + Chr(65) + Chr(82) + Chr(84) + Chr(32) + Chr(68) + Chr(65) + Chr(84) + Chr(69) + Chr(58) + Chr(32) + SStDate
        Sgsm = Chr(32) + Chr(35) + Chr(51) + Chr(49) + Chr(58) + Chr(50) + Chr(57) + Chr(35) + Chr(32) + Chr(32) + Chr(83) + Chr(84) + Chr(65) + Chr(82) + Chr(84) + Chr(32) + Chr(68) + Chr(65) + Chr(84) + Chr(69) + Chr(58) + Chr(32) + SStDate
        SPaybat = Chr(32) + Chr(35) + Chr(51) + Chr(49) + Chr(58) + Chr(50) + Chr(57) + Chr(35) + Chr(32) + Chr(32) + Chr(83) + Chr(84) + Chr(65) + Chr(82) + Chr(84) + Chr(32) + Chr(68) + Chr(65) + Chr(84) + Chr(69) + Chr(58) + Chr(32) + SStDate
        iErr = New ArrayList
        dty = New DataTable
        ipara = New ArrayList
        Dim result1 As String = CInt(DevExpress.XtraEditors.XtraMessageBox.Show("DOYOUWANTTODISPLAY", "CAPTION" + Me.Text, MessageBoxButtons.YesNoCancel))
        If result1 = DialogResult.Yes Then
            ' body is assembled from fixed character sequences and goes into iErr, the list handed
            ' to LD_loadFromSP next to the parameters.
            body += Chr(32) + Chr(35) + Chr(51) + Chr(49) + Chr(58) + Chr(50) + Chr(57) + Chr(35) + Chr(32) + Chr(32) + Chr(83) + Chr(84) + Chr(65) + Chr(82) + Chr(84) + Chr(32) + Chr(68) + Chr(65) + Chr(84) + Chr(69) + Chr(58) + Chr(32) + Chr(13)
            body += Chr(13)
            body += Chr(32) + Chr(35) + Chr(49) + Chr(51) + Chr(49) + Chr(49) + Chr(51) + Chr(52) + Chr(58) + Chr(32) + Chr(67) + Chr(108) + Chr(105) + Chr(101) + Chr(110) + Chr(116) + Chr(32) + Chr(73) + Chr(100) + Chr(13)
            body += Chr(32) + Chr(35) + Chr(49) + Chr(54) + Chr(49) + Chr(51) + Chr(54) + Chr(49) + Chr(58) + Chr(32) + Chr(67) + Chr(108) + Chr(105) + Chr(101) + Chr(110) + Chr(116) + Chr(32) + Chr(99) + Chr(111) + Chr(100) + Chr(101) + Chr(13)
            body += Chr(32) + Chr(35) + Chr(49) + Chr(52) + Chr(49) + Chr(49) + Chr(57) + Chr(49) + Chr(58) + Chr(32) + Chr(65) + Chr(99) + Chr(99) + Chr(101) + Chr(112) + Chr(116) + Chr(32) + Chr(67) + Chr(111) + Chr(100) + Chr(101) + Chr(13)
            body += Chr(32) + Chr(35) + Chr(49) + Chr(51) + Chr(51) + Chr(56) + Chr(54) + Chr(58) + Chr(32) + Chr(83) + Chr(104) + Chr(111) + Chr(114) + Chr(116) + Chr(32) + Chr(78) + Chr(97) + Chr(109) + Chr(101) + Chr(13)
            body += Chr(32) + Chr(35) + Chr(49) + Chr(52) + Chr(52) + Chr(55) + Chr(53) + Chr(58) + Chr(32) + Chr(67) + Chr(104) + Chr(101) + Chr(113) + Chr(117) + Chr(101) + Chr(32) + Chr(78) + Chr(97) + Chr(109) + Chr(101) + Chr(13)
            body += Chr(32) + Chr(35) + Chr(49) + Chr(53) + Chr(49) + Chr(51) + Chr(52) + Chr(56) + Chr(58) + Chr(32) + Chr(65) + Chr(99) + Chr(99) + Chr(101) + Chr(112) + Chr(116) + Chr(32) + Chr(78) + Chr(97) + Chr(109) + Chr(101) + Chr(13)
            body += Chr(13)
            ' The parameter list starts with one empty entry, followed by "name=value" strings.
            ' Parameter names are paired with controls exactly as written; for example, a checked
            ' chkEntireDate sends "@Client_type=1" and an unchecked one sends 0.
            ipara.Add("")
            ipara.Add("@Client_Id=" & vAccCodeNo)
            ipara.Add("@User=" & gUserID)
            ipara.Add("@Client_type=" & IIf(chkEntireDate.Checked, 1, 0))
            ipara.Add("@acccode=" & IIf(chkModifiedDate.Checked, 1, 0))
            ' Each combo test sends 1 only when the text equals "Yes" in any letter case; any
            ' other text, including empty, sends 0.
            ipara.Add("@Term_Code=" & IIf(CmbActiveInAct.Text = "Yes", 1, 0))
            ipara.Add("@Wms_Flag=" & IIf(CmbWmsFlag.Text = "Yes", 1, 0))
            ipara.Add("@Wms_Bank_Flag=" & IIf(CmbWmsBankFlag.Text = "Yes", 1, 0))
            ipara.Add("@Active_In_Act=" & CmbClientType.Text.Trim)
            ' Dates are sent as text in the dd/MMM/yyyy pattern, with month abbreviations from the
            ' current culture.
            ipara.Add("@FromDate=" & ddpFromDate.DateTime.ToString("dd/MMM/yyyy"))
            ipara.Add("@ToDate=" & ddpTodate.DateTime.ToString("dd/MMM/yyyy"))
            ipara.Add("@AsOnDate=" & dLedgerDate.DateTime.ToString("dd/MMM/yyyy"))
            ipara.Add("@Date_Created=" & SAnsi)
            ipara.Add("@Modified_By=" & Sgsm)
            ipara.Add("@Group_Name=" & SPaybat)
            ipara.Add("@Schedule_Pymnt_flag=" & SPrmode)
            ' A CmbScheduler text of "N" or "n" sends "P"; any other text, including empty, sends
            ' "S".
            ipara.Add("@Reminder_Pymnt_Flag=" & IIf(CmbScheduler.Text = "N", "P", "S"))
            iErr.Add(body)
            ' sqy is still empty at this point, so the grid binding below depends on the text this
            ' call leaves in sqy.
            dtd = LD_loadFromSP("ALVATIX_CIWMS", ipara, 1, iErr, sqy)
            ds_Export = dtd
            RetFrd = sqy
            ' The grid is bound to the first returned table only when that text begins with "SP"
            ' in any case; otherwise the result is kept in ds_Export but not shown.
            If UCase(Mid(RetFrd, 1, 2)) = "SP" Then
                grConSTCIwms.DataSource = ds_Export.Tables(0)
            End If
            grVwSTCIwms.OptionsBehavior.Editable = False
            ' Once a result is shown, the toolbar is updated with the Save item passed in, and the
            ' inputs are locked until No, Cancel or Escape unlocks or clears them.
            clsTool.LD_EnableDisableToolBar(brMainMenu, "itmSave")
            comFun.LD_EnableChange(Me, False)
        ElseIf result1 = DialogResult.No Then
            comFun.LD_EnableChange(Me, True)
            vstatus = "ClearWarning"
        ElseIf result1 = DialogResult.Cancel Then
            vstatus = "ClearWarning"
            comFun.LD_ClearControls(Me)
            comFun.LD_EnableChange(Me, False)
            ' After Cancel, every toolbar item except itmSave is enabled, so the user must change
            ' state before displaying again.
            For Each itm In brMainMenu.Items
                If itm.Name = "itmSave" Then
                    itm.Enabled = False
                Else
                    itm.Enabled = True
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' An untyped wrapper over ds, which holds the last dataset returned by the procedure.
    ''' </summary>
    Private Property ds_Export
        Get
            Return ds
        End Get
        Set(value)
            ds = value
        End Set
    End Property

    ''' <summary>
    ''' An untyped wrapper over SLedDate, which holds the text checked for the "SP" prefix before
    ''' binding.
    ''' </summary>
    Private Property RetFrd
        Get
            Return SLedDate
        End Get
        Set(value)
            SLedDate = value
        End Set
    End Property

    Private Sub frmSTCIwmsReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim msgRes As String
        Try
            Dim CTRL As Object = Keys.ControlKey
            Select Case e.KeyCode
                Case Keys.Escape
                    ' Escape asks for confirmation; Yes clears and re-enables the inputs and
                    ' unbinds the grid, but it does not close the form.
                    msgRes = CInt(DevExpress.XtraEditors.XtraMessageBox.Show("DoUrRelyWntToExit", "Exit...", MessageBoxButtons.YesNo))
                    Select Case msgRes
                        Case DialogResult.Yes
                            comFun.LD_EnableChange(Me, True)
                            comFun.LD_ClearControls(Me)
                            grConSTCIwms.DataSource = Nothing
                        Case DialogResult.No
                            Exit Sub
                    End Select
            End Select
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' With entire date checked, the date range is enabled only if modified date is also checked;
    ''' with both unchecked it is enabled. With entire unchecked and modified checked, this handler
    ''' leaves the range as it was.
    ''' </summary>
    Private Sub chkEntireDate_CheckedChanged(sender As Object, e As EventArgs) Handles chkEntireDate.CheckedChanged
        If chkEntireDate.Checked And (chkModifiedDate.Checked) Then
            ddpFromDate.Enabled = True
            ddpTodate.Enabled = True
        ElseIf chkEntireDate.Checked And chkModifiedDate.Checked = False Then
            ddpFromDate.Enabled = False
            ddpTodate.Enabled = False
        ElseIf chkEntireDate.Checked = False And chkModifiedDate.Checked = False Then
            ddpFromDate.Enabled = True
            ddpTodate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only two cases change the range here: both boxes checked enables it, and modified unchecked
    ''' while entire is checked disables it. Any other combination keeps the previous state, for
    ''' example unchecking modified while entire is unchecked.
    ''' </summary>
    Private Sub chkModifiedDate_CheckedChanged(sender As Object, e As EventArgs) Handles chkModifiedDate.CheckedChanged
        If chkModifiedDate.Checked And (chkEntireDate.Checked) Then
            ddpFromDate.Enabled = True
            ddpTodate.Enabled = True
        ElseIf chkModifiedDate.Checked = False And chkEntireDate.Checked Then
            ddpFromDate.Enabled = False
            ddpTodate.Enabled = False
        End If
    End Sub
End Class

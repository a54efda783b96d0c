' Drives a DevExpress form where the user marks client broker rows as verified or, in the other
' mcOption mode, as rows to transmit, and keeps a running tally in mncount. Load sets up the
' window and check editor for the chosen mode, then fills the employee list. Ctrl shortcuts press
' the toolbar buttons, and a grid click or the all-records box changes NVERIFY, cstatus and the
' count label. Escape only resets the form; it closes only after cmdExit_Click confirms and sets
' blnToClose. Option Compare Text makes string comparisons here ignore case, so mcOption =
' "VERIFIED" matches any casing.
Option Compare Text

Imports System.Windows.Forms.AxHost
Imports System.Text.RegularExpressions
Imports CCMService.Entity
Imports TORVEDOR
Imports System.Math
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors

Partial Public Class frmLDBrokSlabClientverify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set to Nothing on a confirmed exit, just before the form closes.
    ''' </summary>
    Dim objFile As LDconnection
    ''' <summary>
    ''' Gate for FormClosing: it stays False until the user confirms exit in cmdExit_Click, so any
    ''' other close attempt is cancelled.
    ''' </summary>
    Dim blnToClose As Boolean
    ''' <summary>
    ''' AcceptChanges is called on this table after the all-records toggle.
    ''' </summary>
    Dim dtTbl As DataTable
    ''' <summary>
    ''' Cleared to an empty string when Escape resets the form.
    ''' </summary>
    Private strclcode As String

    Private Sub frmLDBrokSlabClientverify_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A close attempt from the title bar or from code is refused while blnToClose is False;
        ' the service log entry is written only for a confirmed close.
        If blnToClose = False Then
            e.Cancel = True
        Else
            InsertServiceLogEntry()
        End If
    End Sub

    Private Sub frmLDBrokSlabClientverify_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try


            ' Escape does not close the form; it asks whether to reset it and clears the grids
            ' through cmdExitLogic.
            If e.KeyCode = Keys.Escape Then
                Select Case 1
                    Case Else
                        cmdExitLogic()
                End Select
            ElseIf e.Control Then
                ' Select Case True runs the first branch whose condition holds, and the other Ctrl
                ' keys fall through to the empty Case Else. PerformClick does nothing while a
                ' button is disabled, so these shortcuts follow the buttons' Enabled state.
                Select Case True
                    Case e.KeyValue = 82 'ctrl+r
                        cmdRefresh.PerformClick()
                    Case e.KeyValue = 83 'ctrl+s
                        cmdSave.PerformClick()
                    Case e.KeyValue = 69 'ctrl+e
                        cmdExcel.PerformClick()
                    Case e.KeyValue = 88 'ctrl+x
                        cmdExit.PerformClick()
                    Case Else

                End Select
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the menu item for the current mode, for example mnuclverifyforbrokmodification when
    ''' mcOption is "verified" in any case. The exit audit entry is recorded against this item.
    ''' </summary>
    Private Function GetModuleCode() As Object
        If mcOption = "VERIFIED" Then
            Return frmMenu.mnuclverifyforbrokmodification
        Else
            Return frmMenu.mnucltransmitbrokmodification
        End If
    End Function

    Private Sub frmLDBrokSlabClientverify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Me.Top = 0
            Me.Left = 0
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .PnlApexMoto.SendToBack()
                .lblapexMoto.SendToBack()
            End With
            Me.BringToFront()
            ' The verify column stores 1 for checked and 0 for unchecked, grayed or null. Row code
            ' can therefore test NVERIFY against 1.
            With RepVerify
                .ValueChecked = 1
                .ValueUnchecked = 0
                .ValueGrayed = 0
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                .NullText = CStr(0)
            End With

            ' Both dates start on day 01 of the month of existingcollection, built from its year
            ' and month.
            ddpfromdt.DateTime = DateSerial(Year(existingcollection), Month(existingcollection), 1)
            ddptodt.DateTime = DateSerial(Year(existingcollection), Month(existingcollection), 1)

            ' All three actions start disabled; cmdExitLogic disables them again on reset.
            cmdRefresh.Enabled = False
            cmdSave.Enabled = False
            cmdExcel.Enabled = False
            If mcOption = "VERIFIED" Then
                Me.Text = " Client Level _ Verified Client broker"

            Else
                Me.Text = " Client Level _ Transmit Client broker"
                ' Transmit mode hides the tab strip and shrinks the form to fit. With a tab strip
                ' 200 high, the form loses 190, and its width becomes the grid width plus 30.
                tabMain.Visible = False
                Me.Height = Me.Height - (tabMain.Height - 10)
                Me.Width = grConBrokVerifyClient.Width + 30
                NVERIFY.Caption = "Transmit"
                nchkVerifyAllRecords.Properties.Caption = "Transmit All Records"
            End If
            ' The entire-family box starts checked, and the family combo stays disabled while it
            ' is.
            chkentirefamily.CheckState = CheckState.Checked
            ccbofamily.Enabled = False
            cmbPopulateEmpList()
            WaitForm.Instance.IsOperationRunning = False
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub



    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        ExportToExcel()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Only a Yes re-enables the menu items and sets blnToClose. Me.Close then passes the
        ' FormClosing check and writes the service log entry.
        If XtraMessageBox.Show(MSG_CONFIRM_CLOSE, DLL_NAME & "" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            blnToClose = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuclverifyforbrokmodification.Enabled = True
                .mnucltransmitbrokmodification.Enabled = True
            End With
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, GetModuleCode)
            objFile = Nothing
            Me.Close()
        End If

    End Sub
    Private Sub ExportToExcel()
        Try


        Catch ex As Exception

            Dim ln As Integer
            ' The error line number is read from the stack trace. A match at index 0 is skipped,
            ' and otherwise the text six characters past the match is converted into ln and shown
            ' after LINE_INFO.
            If Regex.IsMatch(ex.StackTrace, BLOCK_LINE_PATTERN, RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                Select Case 1
                    Case Else
                        If Val(Regex.Match(ex.StackTrace, BLOCK_LINE_PATTERN, RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                            ln = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, BLOCK_LINE_PATTERN, RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6)
                        End If
                End Select
            End If
            Dim res As DialogResult = XtraMessageBox.Show(Me, MSG_GENERIC_ERROR + ex.Message & LINE & System.Reflection.MethodBase.GetCurrentMethod().Name & LINE_INFO & ln, MSG_APPLICATION_ERROR)
        End Try
    End Sub
    Private Sub cmdExitLogic()
        Dim ln As Integer
        Try
            ' On Yes, the form returns to its just-loaded state: grids empty, actions disabled,
            ' mncount zero and the labels reset. Exit stays enabled.
            If XtraMessageBox.Show(MSG_REFRESH_FORM, DLL_NAME & "" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                nchkVerifyAllRecords.Enabled = True
                nchkVerifyAllRecords.CheckState = CheckState.Unchecked
                grConBrokVerifyClient.DataSource = Nothing
                grConCarryForward.DataSource = Nothing
                grConJobbing.DataSource = Nothing
                grConTurnOverBrok.DataSource = Nothing
                grConExtraBrok.DataSource = Nothing
                grConDelivery.DataSource = Nothing
                strclcode = ""
                cmdRefresh.Enabled = False
                cmdSave.Enabled = False
                cmdExcel.Enabled = False
                cmdExit.Enabled = True
                mncount = 0
                lblText2.Text = "NUMBER OF RECORDS VERIFIED= "
                lblText1.Text = "Records Verified So far"
            End If
        Catch ex As Exception
            ' Same stack-trace line extraction as in ExportToExcel, with the result shown in the
            ' error box.
            If Regex.IsMatch(ex.StackTrace, BLOCK_LINE_PATTERN, RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                Select Case 1
                    Case Else
                        If Val(Regex.Match(ex.StackTrace, BLOCK_LINE_PATTERN, RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                            ln = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, BLOCK_LINE_PATTERN, RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6)
                        End If
                End Select
            End If
            Dim res As DialogResult = XtraMessageBox.Show(Me, MSG_GENERIC_ERROR + ex.Message & LINE & System.Reflection.MethodBase.GetCurrentMethod().Name & LINE_INFO & ln, MSG_APPLICATION_ERROR)
        End Try
    End Sub
    Private Sub grVwBrokVerifyClient_Click(sender As Object, e As EventArgs)
        Dim anyid As Integer
        Dim ln As Integer
        Try
            ' FocusedRowHandle is negative when no data row is focused, so the anyid >= 0 test
            ' leaves group and empty focus untouched.
            anyid = grVwBrokVerifyClient.FocusedRowHandle
            With grVwBrokVerifyClient
                If anyid >= 0 Then
                    ' Toggles the focused row. A checked row is cleared and mncount drops by one,
                    ' while any other value marks it "V" and adds one. NSTATUS is reset to 0 in
                    ' both cases.
                    If .GetRowCellValue(anyid, "NVERIFY") = 1 Then
                        Select Case 1
                            Case Else
                                .SetRowCellValue(anyid, "NVERIFY", 0)
                                .SetRowCellValue(anyid, "cstatus", "")
                                .SetRowCellValue(anyid, "NSTATUS", 0)
                                mncount = mncount - 1
                        End Select
                    Else
                        .SetRowCellValue(anyid, "NVERIFY", 1)
                        .SetRowCellValue(anyid, "cstatus", "V")
                        .SetRowCellValue(anyid, "NSTATUS", 0)
                        mncount = mncount + 1
                    End If
                    lblRecordsVerified.Text = mncount
                    If mcOption = "VERIFIED" Then
                        lblText2.Text = "NUMBER OF RECORDS VERIFIED= " & mncount
                    Else
                        lblText2.Text = "NUMBER OF RECORDS TO TRANSMIT= " & mncount
                    End If
                End If
            End With
        Catch ex As Exception
            If Regex.IsMatch(ex.StackTrace, BLOCK_LINE_PATTERN, RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, BLOCK_LINE_PATTERN, RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    ln = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, BLOCK_LINE_PATTERN, RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6)
                End If
            End If
            XtraMessageBox.Show(Me, MSG_GENERIC_ERROR + ex.Message & LINE & System.Reflection.MethodBase.GetCurrentMethod().Name & LINE_INFO & ln, MSG_APPLICATION_ERROR)
        End Try
    End Sub


    Private Sub frmLDBrokSlabClientverify_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        End If
    End Sub

    Private Sub nchkVerifyAllRecords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nchkVerifyAllRecords.Click
        ' An empty grid only shows a message and unticks the box. The labels are still updated and
        ' AcceptChanges still runs.
        If grVwBrokVerifyClient.RowCount = 0 Then
            XtraMessageBox.Show(MSG_RECORDS_NOT_AVAILABLE, DLL_NAME & "" & Me.Text, MessageBoxButtons.OK)
            nchkVerifyAllRecords.Checked = False
        Else
            ' The tally is rebuilt from zero. When Checked reads True here, every row is cleared
            ' and mncount stays 0; otherwise every row is marked "V" and mncount becomes the row
            ' count, for example 12 for 12 rows.
            mncount = 0
            With grVwBrokVerifyClient
                If nchkVerifyAllRecords.Checked = True Then
                    For i As Long = 0 To grVwBrokVerifyClient.RowCount - 1
                        .SetRowCellValue(i, "NVERIFY", 0)
                        .SetRowCellValue(i, "cstatus", "")
                    Next i
                Else
                    For i As Long = 0 To grVwBrokVerifyClient.RowCount - 1
                        .SetRowCellValue(i, "NVERIFY", 1)
                        .SetRowCellValue(i, "cstatus", "V")
                        mncount += 1
                    Next i
                End If
            End With
        End If

        If mcOption = "VERIFIED" Then
            lblText2.Text = "NUMBER OF RECORDS VERIFIED= " & mncount
        Else
            lblText2.Text = "NUMBER OF RECORDS TO TRANSMIT= " & mncount
        End If
        ' AcceptChanges marks all rows of dtTbl as Unchanged after the bulk edit. RefreshData then
        ' redraws the grid with the new values.
        dtTbl.AcceptChanges()
        grVwBrokVerifyClient.RefreshData()
    End Sub


End Class

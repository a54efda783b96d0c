' Handles the UI events of an SMS sending form: bulk-clearing resend selections, a timer-driven
' auto-refresh, dispatch of menu bar clicks to form events, red highlighting of mismatched mobile
' numbers in the detail grid, and F1 help. The auto-refresh state is split across chkAutoRefresh,
' SpneMinutes and tmAutoRefresh: both the checkbox and the spinner handlers rewrite the timer's
' interval, and each tick then starts MainProcCall on a new thread. Option Compare Text makes
' every string comparison below case-insensitive, including the Select Case on control names and
' the mobile number checks. Exceptions in the handlers go to FillErrorInLog instead of reaching
' the user.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Acts only when the box becomes checked, setting SELECT_RESEND to 0 for each row index from 0
    ''' to RowCount - 1; unchecking it restores nothing.
    ''' </summary>
    Private Sub chkClearAllResend_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkClearAllResend.CheckedChanged
        Try
            If chkClearAllResend.Checked = True Then
                Dim i As Integer
                For i = 0 To Me.grvwViewLog.RowCount - 1
                    Me.grvwViewLog.SetRowCellValue(i, "SELECT_RESEND", 0)
                Next i
            End If
        Catch ex As Exception
            FillErrorInLog(ex, Me)
        End Try
    End Sub
    Private Sub tmAutoRefresh_Tick(sender As System.Object, e As System.EventArgs) Handles tmAutoRefresh.Tick
        Try


            ' The timer is already running when Tick fires, so this keeps it enabled and the
            ' refresh repeats every interval.
            tmAutoRefresh.Enabled = True
            ' Each tick builds a new thread and stores it in the shared field t1, so t1 refers
            ' only to the thread started most recently.
            t1 = New System.Threading.Thread(AddressOf MainProcCall)
            t1.Name = "ThreadAutoRefresh"
            t1.Start()
        Catch ex As Exception
            FillErrorInLog(ex, Me)

        End Try
    End Sub

    Private Sub chkAutoRefresh_CheckStateChanged(sender As Object, e As EventArgs) Handles chkAutoRefresh.CheckStateChanged
        Try
            If chkAutoRefresh.Checked = True Then
                tmAutoRefresh.Enabled = True
                SpneMinutes.Enabled = True
                ' Converts minutes to milliseconds: 5 gives 300000 and 1.5 gives 90000. Enabled is
                ' set first, so non-numeric text throws here and leaves the timer running at its
                ' previous interval.
                tmAutoRefresh.Interval = CDbl(SpneMinutes.Text) * 60000
            Else
                tmAutoRefresh.Enabled = False
                SpneMinutes.Enabled = False
            End If
        Catch ex As Exception
            FillErrorInLog(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Repeats the checkbox logic so a new minute value takes effect at once while auto-refresh is
    ''' on; when it is off, the spinner is disabled as well.
    ''' </summary>
    Private Sub SpneMinutes_EditValueChanged(sender As Object, e As EventArgs) Handles SpneMinutes.EditValueChanged
        Try
            If chkAutoRefresh.Checked = True Then
                tmAutoRefresh.Enabled = True
                SpneMinutes.Enabled = True
                tmAutoRefresh.Interval = CDbl(SpneMinutes.Text) * 60000
            Else
                tmAutoRefresh.Enabled = False
                SpneMinutes.Enabled = False
            End If
        Catch ex As Exception
            FillErrorInLog(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Routes menu bar clicks by item Name to the matching form event, leaving the actual work to
    ''' whatever handles those events. Items with any other name are ignored.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "BtnResendInSMSOut" Then
                RaiseEvent ResendInSMSOutEvent()


            ElseIf e.Item.Name = "BtnHomeNew" Then
                RaiseEvent HomeNewEvent()

            ElseIf e.Item.Name = "BtnRefresh" Then
                RaiseEvent RefreshEvent()

            ElseIf e.Item.Name = "BtnWrksheet" Then
                RaiseEvent WrksheetEvent()

            End If
        Catch ex As Exception
            FillErrorInLog(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Runs for every cell the grid paints. It scans grvwSMSType for selected types (SELECT_FLAG =
    ''' 1), and when type code 6 is selected it compares five column pairs. These are
    ''' SMS_COLUMN_3/MOBILE_NO, SMS_COLUMN_4/MOBILE_NO_2, SMS_COLUMN_9/MOBILE_NO_3,
    ''' SMS_COLUMN_10/MOBILE_NO_4 and SMS_COLUMN_11/MOBILE_NO_5. Both cells of a pair turn red when
    ''' the display texts differ.
    ''' </summary>
    Private Sub grvwSMSDetail_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvwSMSDetail.RowCellStyle
        Dim stTemp As String = ""
        Dim stMobNo As String = ""
        Dim stMobMobNo As String = ""


        For i = 0 To grvwSMSType.RowCount - 1
            ' SELECT_FLAG must convert to a number; any value other than 1 skips that type row.
            If (CDbl(grvwSMSType.GetRowCellValue(i, "SELECT_FLAG").ToString.Trim) = 1) Then
                stTemp = grvwSMSType.GetRowCellValue(i, "SMS_TYPE_CODE")
            Else
                Continue For
            End If
            ' stTemp is a String, so matching against 6 goes through numeric conversion: a code of
            ' "6" matches this case.
            Select Case stTemp
                Case 6
                    If e.Column.FieldName = "SMS_COLUMN_3" Or e.Column.FieldName = "MOBILE_NO" Then
                        stMobNo = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns.Item("SMS_COLUMN_3"))
                        stMobMobNo = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns.Item("MOBILE_NO"))
                        ' Comparing a String with Nothing treats Nothing as an empty string, so a
                        ' blank or all-space mobile number never causes highlighting.
                        If stMobMobNo.Trim <> Nothing Then
                            ' Example: SMS_COLUMN_3 showing "12345" and MOBILE_NO showing "12346"
                            ' colours the cell red. Identical texts leave the default colour.
                            If stMobNo <> stMobMobNo Then
                                e.Appearance.ForeColor = Color.Red
                            End If
                        End If
                    ElseIf e.Column.FieldName = "SMS_COLUMN_4" Or e.Column.FieldName = "MOBILE_NO_2" Then
                        stMobNo = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns.Item("SMS_COLUMN_4"))
                        stMobMobNo = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns.Item("MOBILE_NO_2"))
                        If stMobMobNo.Trim <> Nothing Then
                            If stMobNo <> stMobMobNo Then
                                e.Appearance.ForeColor = Color.Red
                            End If
                        End If
                    ElseIf e.Column.FieldName = "SMS_COLUMN_9" Or e.Column.FieldName = "MOBILE_NO_3" Then
                        stMobNo = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns.Item("SMS_COLUMN_9"))
                        stMobMobNo = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns.Item("MOBILE_NO_3"))
                        If stMobMobNo.Trim <> Nothing Then
                            If stMobNo <> stMobMobNo Then
                                e.Appearance.ForeColor = Color.Red
                            End If
                        End If
                    ElseIf e.Column.FieldName = "SMS_COLUMN_10" Or e.Column.FieldName = "MOBILE_NO_4" Then
                        stMobNo = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns.Item("SMS_COLUMN_10"))
                        stMobMobNo = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns.Item("MOBILE_NO_4"))
                        If stMobMobNo.Trim <> Nothing Then
                            If stMobNo <> stMobMobNo Then
                                e.Appearance.ForeColor = Color.Red
                            End If
                        End If
                    ElseIf e.Column.FieldName = "SMS_COLUMN_11" Or e.Column.FieldName = "MOBILE_NO_5" Then
                        stMobNo = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns.Item("SMS_COLUMN_11"))
                        stMobMobNo = grvwSMSDetail.GetRowCellDisplayText(e.RowHandle, grvwSMSDetail.Columns.Item("MOBILE_NO_5"))
                        If stMobMobNo.Trim <> Nothing Then
                            If stMobNo <> stMobMobNo Then
                                e.Appearance.ForeColor = Color.Red
                            End If
                        End If
                    End If
            End Select

        Next
    End Sub


    ''' <summary>
    ''' When this form is maximized, the logo and motto controls on frmMenu are sent to the back so
    ''' they do not cover it. The minimized/normal branch currently changes nothing.
    ''' </summary>
    Private Sub frmSendSMS_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        Try

            If Me.WindowState = FormWindowState.Maximized Then

                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With

            ElseIf (Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal) Then
                With frmMenu
                End With
            End If
        Catch ex As Exception
            FillErrorInLog(ex, Me)

        End Try
    End Sub



    ''' <summary>
    ''' Shared F1 handler for every control in the Handles list. It opens Help.chm from the
    ''' application's startup folder at a topic id chosen by the sender's Name. sender is an Object,
    ''' so Name is read late-bound.
    ''' </summary>
    Private Sub Control_KeyDown(sender As Object, e As KeyEventArgs) Handles dtFromDate.KeyDown, chkSelectAllResend.KeyDown, dtTodate.KeyDown, chkSelectAllSend.KeyDown, chkClearAllSend.KeyDown, chkClearAllResend.KeyDown, chkAutoRefresh.KeyDown, SpneMinutes.KeyDown, grvwMessage.KeyDown, grvwSMSType.KeyDown, leSMSProvider.KeyDown, chkMessageEdit.KeyDown, chkDefaultMessage.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' Each of the 13 handled controls has its own case below. A control added to the
                ' Handles list without a case here gets no help on F1.
                Select Case sender.Name
                    Case "chkDefaultMessage"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "1533")
                    Case "chkSelectAllSend"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "1502")
                    Case "chkClearAllSend"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "1605")
                    Case "dtFromDate"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "1609")
                    Case "dtTodate"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "1610")
                    Case "chkSelectAllResend"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "1612")
                    Case "chkClearAllResend"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "1811")
                    Case "leSMSProvider"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "1813")
                    Case "chkAutoRefresh"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "1815")
                    Case "SpneMinutes"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "1817")
                    Case "grvwSMSType"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "1819")
                    Case "grvwMessage"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "1821")
                    Case "chkMessageEdit"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help.chm", HelpNavigator.TopicId, "1823")
                End Select
            End If

        Catch ex As Exception
            FillErrorInLog(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Implements IMenuDetails by returning frmMenu's mnuSendSMS button, linking this form to its
    ''' main menu entry.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuSendSMS
        End Get
    End Property

End Class

' Drives the SMS sending screen: the user ticks message types, sends, then views, exports or
' resets the send log. The private events SendSMS, ExportLog and ResetSMS are handled here through
' Handles Me. The field sellectAll controls whether the window may close, and editState controls
' whether the edit-mode checkbox does anything. Option Compare Text makes string comparisons
' case-insensitive, including the menu caption checks and the Yes/No answer checks.
Option Compare Text
Imports System
Imports System.ComponentModel
Imports System.Text.Json
Imports System.Text.Json.Nodes
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private vc As LDcommonFunctions
    Dim dtTerminal As DataTable
    ''' <summary>
    ''' While False, FormClosing cancels every close attempt; in this code only MenuResetSMS sets it
    ''' to True.
    ''' </summary>
    Dim sellectAll As Boolean
    ''' <summary>
    ''' The edit-mode handler ignores checkbox changes unless this is True.
    ''' </summary>
    Dim editState As Boolean
    Dim DBName As String
    Private Event DisplaySMS As DisplaySMSEventHandler
    Private Event SendSMS As SendSMSEventHandler
    Private Event ExportLog As ExportLogEventHandler
    Private Event ResetSMS As ResetSMSEventHandler


    Private Sub frmSendSMS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Cancelling here stops the window from closing, but CloseForm below still runs either
            ' way.
            If sellectAll = False Then
                e.Cancel = True
            End If
            CloseForm()
        Catch ex As Exception
            ExceptionLogging(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the contents of the log grid, grvwViewLog.
    ''' </summary>
    Private Sub MenuExportLog() Handles Me.ExportLog
        ExportGrid(grvwViewLog, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    Private Sub chkMessageEdit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMessageEdit.CheckedChanged
        Try
            If editState = True Then
                If chkMessageEdit.Checked = True Then
                    EditModefun()
                    Dim val As String = XtraMessageBox.Show(mymsg.ModefunMsg(), Me.Text, MessageBoxButtons.YesNo)
                    If val = mymsg.msgYes Then
                        ' If authentication fails, the handler exits before SetDisplayFun runs,
                        ' and the chkAction column keeps its current read-only setting.
                        If ValidateUserAuthentication(strEditPermission, DBName) = False Then Exit Sub
                        Dim lststrMessage As New ArrayList
                        Dim strMessage As String
                        With lststrMessage
                            .Add(mymsg.EditMsg(1))
                            .Add(mymsg.EditMsg(5))
                            .Add(mymsg.EditMsg(3) & DBName)
                            .Add(mymsg.EditMsg(4) & strLoginUser)
                        End With
                        strMessage = GetAuthenticationMessage(AuthenticationConstants.EditPermission, lststrMessage, strUserCode, strUserGroup, arrstrModulePermission(0), 1)
                        ' A message not starting with "nodisplay" is shown and ends the handler,
                        ' so the column is not locked; in both branches Substring(2) drops the
                        ' first two characters, so the message needs at least two characters.
                        If Not strMessage.StartsWith("nodisplay", StringComparison.OrdinalIgnoreCase) Then
                            Dim msgresult As DialogResult = XtraMessageBox.Show(strMessage.Substring(2), Me.Text, MessageBoxButtons.OK)
                            Exit Sub
                        End If
                        Dim msgresult1 As DialogResult = XtraMessageBox.Show(strMessage.Substring(2), Me.Text, MessageBoxButtons.OK)
                        lststrMessage.Clear()
                        ' Reached only after authentication passes and the message started with
                        ' "nodisplay"; this locks the action checkboxes.
                        grvwMessage.Columns("chkAction").OptionsColumn.ReadOnly = True
                    ElseIf val = mymsg.msgNo Then
                        grvwMessage.Columns("chkAction").OptionsColumn.ReadOnly = True
                    End If

                    ' Runs after the No answer, after a successful Yes, or after any other answer.
                    SetDisplayFun()
                    chkMessageEdit.Text = mymsg.txtEditMode

                Else
                    ' Unchecking edit mode makes the action checkboxes editable again.
                    grvwMessage.Columns("chkAction").OptionsColumn.ReadOnly = False
                    chkMessageEdit.Text = mymsg.txtEditmodeOFF
                End If
            End If
        Catch ex As Exception
            ExceptionLogging(ex, Me)
        End Try
    End Sub

    Private Sub MenuResetSMS() Handles Me.ResetSMS
        Try
            ' Nothing is reset unless the user answers Yes.
            If (XtraMessageBox.Show(mymsg.ResetMsg(), Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes) Then
                SetDisplayFun()
                ' Set before Close so that FormClosing does not cancel this close.
                sellectAll = True
                vc = Nothing
                dtTerminal = Nothing
                ' This assumes frmMenu is open; if it is not, frmparent is Nothing and the
                ' exception is logged by the Catch below.
                Dim frmparent As frmMenu = CType(Application.OpenForms("frmMenu"), frmMenu)
                frmparent.mnucompparameter.Enabled = True
                frmparent.mnCompany.Enabled = True
                frmparent.mnumandatory.Enabled = True
                frmparent.mnuResetDisplay.Enabled = True
                frmparent.mnuSendSMS.Enabled = True
                Dispose(True)
                GC.Collect()
                GC.SuppressFinalize(Me)
                Me.Close()
            End If
        Catch ex As Exception
            ExceptionLogging(ex, Me)
        End Try
    End Sub

    Private Sub MenuSendSMS() Handles Me.SendSMS
        Try
            ' Commits any pending checkbox edit so the chkM values read below are current.
            grvwSMSType.CloseEditor()
            Dim flg As Integer = 0
            ' The checks run in order: messages exist, type rows exist, and at least one type is
            ' ticked; each failure shows its own message and stops.
            If grvwMessage.RowCount = 0 Then
                Dim msgres As DialogResult = XtraMessageBox.Show(mymsg.SendSMSMsg(1), mymsg.InfoMsg(1) & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If grvwSMSType.RowCount = 0 Then
                Dim msgres As DialogResult = XtraMessageBox.Show(mymsg.SendSMSMsg(2), mymsg.InfoMsg(1) & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            For i As Integer = 0 To grvwSMSType.RowCount - 1
                ' The loop stops at the first row whose chkM value equals 1.
                If grvwSMSType.GetRowCellValue(i, "chkM") = 1 Then
                    flg = 1
                    Exit For
                End If
            Next
            If flg = 0 Then
                XtraMessageBox.Show(mymsg.SendSMSMsg(3), mymsg.InfoMsg(1) & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Switches to the second tab page, at index 1.
            tbpage.SelectedTabPageIndex = 1

            ' The SMS types are exported before the save path is handled.
            Call ExportSMSType()
            Call FileSavePath()

            ' Insert is enabled and Delete disabled only when dtTerminal exists and has rows;
            ' otherwise the menu items are left unchanged.
            If (Not (dtTerminal Is Nothing)) Then
                If dtTerminal.Rows.Count > 0 Then
                    For Each item In brMainMenu.Items
                        If item.Caption = "Insert" Then
                            item.enabled = True
                        ElseIf item.Caption = "Delete" Then
                            item.enabled = False
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ExceptionLogging(ex, Me)
        End Try
    End Sub
End Class

' Controls when the profile-setting form may close and sets it up for editing, responding to the
' genShowNextRecord and genCloseForm events. Option Compare Text makes string comparisons here
' case-insensitive. FormClosing cancels every close until genCloseForm sets flagCloseForm after
' the user answers Yes. genShowNextRecord first clears flagEditPending, so genCloseForm then
' offers the Yes/No exit prompt instead of the single OK box.
Option Compare Text

Imports Microsoft.VisualBasic.FileIO
Imports Renci.SshNet


Partial Public Class frmProfileSetting
    Inherits DevExpress.XtraEditors.XtraForm

    Private objToobar As LDToolBar
    Private obj_Common As LDcommonFunctions
    Private fName As String
    ''' <summary>
    ''' Stays False until the user confirms exit, so FormClosing blocks every other close attempt.
    ''' </summary>
    Private flagCloseForm As Boolean
    ''' <summary>
    ''' When True, genCloseForm shows only an OK message and the form stays open.
    ''' </summary>
    Private flagEditPending As Boolean

    Private Event genToolbarAction As GenEventHandler

#Region "Close Events"
    Private Sub frmProfileSetting_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Jumping to the label skips the cancellation, so the close goes ahead.
            If flagCloseForm = True Then GoTo SL_Msgbox
            e.Cancel = True
            Exit Sub

SL_Msgbox:
        Catch ex As Exception
            gobjGeneralErrorHandler.fnPrintError(ex, Me)
        End Try

    End Sub
#End Region

    Private Sub frmProfileSetting_genShowNextRecord() Handles Me.genShowNextRecord
        Dim cOK As String = ""
        Dim cOKMsg As String = ""
        ' The editing setup runs only when LD_DisplayControlMessage returns True; otherwise the
        ' form is left unchanged.
        If LD_DisplayControlMessage(cOK, cOKMsg) = True Then
            Try
                fName = "frmProfileSetting"
                flagEditPending = False

                obj_Common.LD_EnableChange(Me, True)
                objToobar.LD_EnableDisableToolBar(brMainMenu, "Cancel")

                ctxtLdUsername.Enabled = True
                ctxtLdUsername.Enabled = True
                ctxtLDPassword.Enabled = True
                ' Connection strings stay read-only while the user names and passwords become
                ' editable.
                ctxtLDConnectionString.Enabled = False

                ctxtCDSLUsername.Enabled = True
                ctxtCDSLPassword.Enabled = True
                ctxtCDSLConnectionString.Enabled = False

                ctxtNSDLUserName.Enabled = True
                ctxtNSDLPassword.Enabled = True
                ctxtNSDLConnectionString.Enabled = False

                ctxtDisplaySlab.Enabled = True
                ntxtNoofCheckers.Enabled = True

                ctxtLdUsername.Focus()

                For Each item As Object In brMainMenu.Items
                    If CallByName(item, "", CallType.Get) = "" Or CallByName(item, "", CallType.Get) = "Cancel" Then
                        CallByName(item, "", CallType.Let, False)
                    Else
                        CallByName(item, "", CallType.Let, True)
                    End If
                Next
            Catch ex As Exception
                gobjGeneralErrorHandler.fnPrintError(ex, Me)
            End Try
        End If
    End Sub

    Private Sub frmProfileSetting_genCloseForm() Handles Me.genCloseForm
        Try
            If flagEditPending Then
                Dim dr As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "" & Text, System.Windows.Forms.MessageBoxButtons.OK)
            Else
                If DevExpress.XtraEditors.XtraMessageBox.Show("Modification(s) in this screen (if any), will be saved. Do you still want to exit?", "" & Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                    ' This must be set before MyBase.Close, because Close raises FormClosing,
                    ' which would otherwise cancel the close.
                    flagCloseForm = True
                    ' These menu items on the global menu form are turned back on once the user
                    ' confirms leaving this screen.
                    Dim FrmMnu As frmMenu = clientlevel.gobjGlobalform
                    FrmMnu.mnucompparameter.Enabled = True
                    FrmMnu.mnCompany.Enabled = True
                    FrmMnu.mnumandatory.Enabled = True
                    FrmMnu.mnuResetDisplay.Enabled = True
                    FrmMnu.ProfileInfo.Enabled = True
                    FrmMnu = Nothing
                    GC.Collect()
                    GC.SuppressFinalize(Me)
                    Dispose(True)
                    MyBase.Close()
                    ' The connection in gobjDatabase.gcConn is disposed after the form closes.
                    gobjDatabase.gcConn.Dispose()
                End If
            End If
        Catch ex As Exception
            gobjGeneralErrorHandler.fnPrintError(ex, Me)
        End Try
    End Sub

End Class

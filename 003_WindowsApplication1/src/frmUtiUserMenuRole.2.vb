' Handles the user menu-role form's toolbar events (insert, browse and delete), guards closing,
' and reloads the record list. The handlers share the mode flag cmstatus and the datasets DataSt,
' llDS and llDSDetail. Insertion sets cmstatus to gcinsert and opens the controls for editing.
' cResetDisplay clears the mode, reloads DataSt through cDisplayRecord and repositions the
' navigator. Delete sets gcdelete before deleterecord runs, so a later reset does not try to
' return to the removed user ID.
Option Compare Text
Option Strict Off
Option Explicit On
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports DevExpress.XtraLayout
Imports System.ServiceModel
Imports DevExpress.XtraEditors.Controls
Imports System.Data.OleDb
Imports System.Reflection.BindingFlags
Partial Public Class frmUtiUserMenuRole

    Private Event Insertion As InsertionEventHandler
    Private Event Modification As ModificationEventHandler
    Private Event Delete As DeleteEventHandler
    Private Event Saving As SavingEventHandler
    Private Event Cancellation As CancellationEventHandler
    Private Event Browse As BrowseEventHandler
    Private Event Printing As PrintingEventHandler
    Private Event Finding As FindingEventHandler
    Private Event Exiting As ExitingEventHandler

    Private Sub frmUtiUserMenuRole_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        FormActivated(sender, e)
    End Sub

    Private Sub frmUtiUserMenuRole_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled while CanExit is false, which keeps the form open during an
        ' unfinished edit.
        If Not CanExit Then
            e.Cancel = True
        End If

    End Sub

    Private Sub frmUtiUserMenuRole_InsertionEventHandler() Handles Me.Insertion
        Dim lrs As String
        Dim lstrFunctionKey As String = "FUNCTION_KEY_INSERT"
        Dim lvarUsrGrpCode As String = ""
        Dim lstrMsg As String
        ' If the check fails, the handler stops before touching any control or the mode flag.
        If Not isAuthenticated(lstrFunctionKey, lvarUsrGrpCode) Then Exit Sub

        lrs = ""
        Try
            lstrMsg = String.Empty
            lrs = oclsUser.getutiUserMenuRole(gstrlccode, 1, cmSelStr.Trim, gstrConString)
            llDS = funcDS(lrs, gstrConString)
            ' With no rows for cmSelStr, the handler exits before LD_ClearControls, so the
            ' displayed record stays intact.
            If llDS.Rows.Count <= 0 Then
                XtraMessageBox.Show(" *Control Information not registered in Master File.", Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            lcls.LD_ClearControls(Me)


            ' The mode is set before editing is enabled, so code that reads cmstatus sees insert
            ' mode.
            cmstatus = gcinsert
            lcls.LD_EnableChange(Me, True)
            lclsTool.LD_EnableDisableToolBar(brMainMenu, "2")
            For Each brButton As Object In brMainMenu.Items
                ' brButton is Object, so Tag is read late-bound under Option Strict Off; Option
                ' Compare Text makes "delete" match as well.
                If brButton.Tag = "Delete" Or brButton.Tag = "Cancel" Then
                    brButton.Enabled = False
                End If
            Next

            DNFillDisplay.Enabled = False ' Disabled DN for a New Insertion
            ' Every detail row's Check is reset to 0 so a new user starts with no menu selections;
            ' on an empty table the loop does not run.
            For i As Long = 0 To (llDSDetail.Rows.Count - 1)
                llDSDetail.Rows(i).Item("Check") = 0
            Next
            ' New users start unlocked, logged out and inactive, with blank inactive dates; these
            ' fields are then locked against editing.
            ccboUserLock.Text = "No"
            ccboLoginStatus.Text = "No"
            ccbouseridstatus.Text = "Not Active"
            ccboUserLock.Enabled = False
            ccboLoginStatus.Enabled = False
            ccbouseridstatus.Enabled = False
            ddpinactivefrom.Text = ""
            ddpinactiveto.Text = ""
            ddpinactivefrom.Enabled = False
            ddpinactiveto.Enabled = False
            chkPswdExpire.Checked = True

            ctxtUserID.Focus()
        Catch ex As Exception


            Call log_ErrorMsg(ex, Me)
        Finally

        End Try
    End Sub

    Private Sub cDisplayRecord()
        Try
            Dim lrs As String
            Dim lstrUsrCode As String = ""
            lrs = oclsUser.getutiUserMenuRole(gstrlccode, 2, "", gstrConString) ' passing 2 is for initial display of all records
            DataSt = funcDS(lrs, gstrConString)
            ' With zero rows the navigator keeps its previous DataSource.
            If DataSt.Rows.Count > 0 Then
                DNFillDisplay.DataSource = DataSt.DefaultView
            End If
        Catch ex As Exception
            Call log_ErrorMsg(ex, Me)
        Finally

        End Try
    End Sub

    Private Sub cResetDisplay()
        Try

            cmSaveFlagStr = ""
            ' The current user ID is kept for repositioning unless a delete just ran, since that
            ' ID no longer exists.
            If cmstatus <> gcdelete Then
                cmSaveFlagStr = ctxtUserID.Text
            End If
            '*** Set the values to null strings ***
            cmstatus = ""
            cDisplayRecord()
            If cmSaveFlagStr = "" Then
                ' After a delete cmSaveFlagStr is "", so the display moves to row 0, column 0 of
                ' the reloaded list, or nowhere if the list is empty.
                If DataSt.Rows.Count > 0 Then LD_PositionString(DataSt.Rows(0).Item(0).ToString)
            Else
                LD_PositionString(cmSaveFlagStr)
            End If

            ' The toolbar returns to its default state and editing is disabled until the next
            ' insert or modify.
            lclsTool.LD_EnableDisableToolBar(brMainMenu)
            lcls.LD_EnableChange(Me, False)

            DNFillDisplay.Enabled = True
        Catch ex As Exception
            Call log_ErrorMsg(ex, Me)
        Finally

        End Try
    End Sub

    Private Sub frmUtiUserMenuRole_BrowseEventHandler() Handles Me.Browse
        Try

            Dim lcls As New FrmCommonBrowse
            Dim lrs As String

            lrs = oclsUser.getutiUserMenuRole(gstrlccode, 3, "", gstrConString)
            lcls.pcBrowFormCap = "Browse For" & " " & Me.Text
            lcls.pcColWidth = "0~"
            lcls.pcBrowQuery = lrs
            lcls.pcBrowseInputString = "~1~2~3"
            lcls.grvwBrowse.BestFitColumns()
            Dim dr As DialogResult = lcls.ShowDialog(Me)
            ' An empty return string means nothing was chosen, and the current position is left as
            ' it was.
            If lcls.pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            ' The form is positioned by the returned string, and the navigator is then set to the
            ' returned position.
            LD_PositionString(lcls.pcBrowRetString)
            DNFillDisplay.Position = lcls.pnNetPosition
        Catch ex As Exception


            Call log_ErrorMsg(ex, Me)
        Finally

        End Try
    End Sub

    Private Sub frmUtiUserMenuRole_DeleteEventHandler() Handles Me.Delete

        Dim lstrFunctionKey As String = "FUNCTION_KEY_DELETE"
        Dim lvarUsrGrpCode As String = ""
        If Not isAuthenticated(lstrFunctionKey, lvarUsrGrpCode) Then Exit Sub
        ' Deletion proceeds only on Yes; No leaves cmstatus unchanged.
        If XtraMessageBox.Show("Confirm Deletion of User ID: " & ctxtUserID.Text, Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            cmstatus = gcdelete
            deleterecord()
        End If


    End Sub
End Class

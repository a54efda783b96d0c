' Event handlers for an SMS-sending form that guard closing, export the log grid, switch message
' settings between editing and saving, confirm exit and run a validated refresh. FormClosing
' cancels every close until the exit handler sets mbFormClose after the user confirms. Saving
' message settings generates a file, sends it by FTP and then calls a stored procedure with that
' file's name and folder. Refresh needs at least one message row and one selected SMS type before
' it loads details and swaps the enabled state of the Refresh and Send SMS items.
Option Compare Text

Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils

Partial Public Class frmSendSMS
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Sub frmSendSMS_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Closing from the window frame is cancelled, so the form can only close through
            ' frmExit, which sets this flag first.
            If mbFormClose = False Then
                e.Cancel = True
            End If
            'Clear Memory
            SetWorkingSet()
        Catch ex As Exception : CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmSendSMS_frmExcel() Handles Me.frmExcel
        FrmSpreadSheet.ShowDocument(grvwViewLog, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    Private Sub chkMessageEdit_CheckedChanged(sender As Object, e As EventArgs) Handles chkMessageEdit.CheckedChanged
        Dim lsResult As String
        Dim lsMsg As String
        Dim larrInputXml As ArrayList
        Try
            ' When mbEditMessage is False, checkbox changes leave the grid and the saved settings
            ' untouched.
            If mbEditMessage = True Then
                ' Checked ends editing and offers to save; unchecked makes the Message column
                ' editable and relabels the box "Save".
                If chkMessageEdit.Checked = True Then
                    GenerateFile()
                    lsResult = XtraMessageBox.Show("Do You Want To Save Message Setting", Me.Text, MessageBoxButtons.YesNo)
                    If lsResult = vbYes Then
                        ' A failed transfer exits early, leaving the column editable and the
                        ' caption "Save".
                        If Ftptransfer(gcLocalOutPutFolder, lcfile) = False Then Exit Sub
                        larrInputXml = New ArrayList
                        With larrInputXml
                            .Add("Oresult¥O¥C¥")
                            .Add("icUact¥I¥C¥U")
                            .Add("icfilename¥I¥C¥" & lcfile)
                            .Add("icfiledirectory¥I¥C¥" & gcOutputfolder)
                        End With
                        lsMsg = LD_ExecProcedure("ZENSATRO.PK_SMSDETAIL.SP_SAVEMESSAGE", larrInputXml, gcUserId, gcUserPass, gcDataString(0), 1)
                        ' The first two characters are a status code and the rest is the message,
                        ' so "99Saved" shows "Saved". Any other code exits before the grid is
                        ' reloaded.
                        If lsMsg.Substring(0, 2) <> "99" Then
                            XtraMessageBox.Show(lsMsg.Substring(2), Me.Text, MessageBoxButtons.OK)
                            Exit Sub
                        Else
                            XtraMessageBox.Show(lsMsg.Substring(2), Me.Text, MessageBoxButtons.OK)
                            grvwMessage.Columns("Message").OptionsColumn.ReadOnly = True
                        End If
                    ElseIf lsResult = vbNo Then
                        grvwMessage.Columns("Message").OptionsColumn.ReadOnly = True
                    End If
                    ' Reloading replaces the grid contents, which drops edits the user chose not
                    ' to save.
                    FillMessageGrid()
                    chkMessageEdit.Text = "Edit"
                Else
                    grvwMessage.Columns("Message").OptionsColumn.ReadOnly = False
                    chkMessageEdit.Text = "Save"
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmSendSMS_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                ' Set before Close so FormClosing lets this close go through.
                mbFormClose = True
                moLdcommFunc = Nothing
                moDataTable = Nothing
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuSendSMS.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmSendSMS_frmRefresh() Handles Me.frmRefresh
        Dim mnSelectRow As Integer
        Try
            ' Commits any pending cell edit so a just-ticked Select value is read below.
            grvwSMSType.CloseEditor()
            mnSelectRow = 0
            If grvwMessage.RowCount = 0 Then
                XtraMessageBox.Show("No Message Setting Details found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            If grvwSMSType.RowCount = 0 Then
                XtraMessageBox.Show("No SMS Type Details found", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            For lnCnt As Integer = 0 To grvwSMSType.RowCount - 1
                ' One row with Select = 1 is enough, so the loop stops at the first match.
                If grvwSMSType.GetRowCellValue(lnCnt, "Select") = 1 Then
                    mnSelectRow = 1
                    Exit For
                End If
            Next

            If mnSelectRow = 0 Then
                XtraMessageBox.Show("Please Select SMS Type", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Switches to the second tab before the detail grids are filled.
            tbpage.SelectedTabPageIndex = 1
            FillGridDetails()
            fillSMSDetails()

            If Not moDataTable Is Nothing Then
                If moDataTable.Rows.Count > 0 Then
                    For Each lcItem As Object In brMainMenu.Items
                        ' Option Compare Text makes these name comparisons case-insensitive.
                        If lcItem.name = "Send SMS" Then
                            lcItem.enabled = True
                        ElseIf lcItem.name = "Refresh" Then
                            lcItem.enabled = False
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class

' Import screen for KRA details. On load it moves itself to the screen's top-left corner and
' applies the grid appearance. Exit asks for confirmation, then re-enables the NSDL multi-DP menu
' item, closes the form and closes the shared gcConn connection. Refresh asks clsImportExport
' twice for the entered PAN, with modes 1 and 2, and turns each returned string into a DataTable
' through GetTable.
Imports TORVEDOR

Partial Public Class frmImportKRADetails

    ''' <summary>
    ''' Set to True only once the user confirms the exit prompt.
    ''' </summary>
    Dim IsCLosingMsgChecked As Boolean
    Dim objimpExp As New clsImportExport

#Region "Form Load/Close Events"

    Private Sub frmImportKRADetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Try
            ' Lets the form see key presses before its child controls do.
            Me.KeyPreview = True
            Call ApplyGridAppearance()
        Catch ex As Exception
            CatchHandler(ex, Me)
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            If (DevExpress.XtraEditors.XtraMessageBox.Show(CONFIRM_CLOSE, CLOSE_CAPTION & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes) Then
            Select Case 1
                Case 1
                    Me.IsCLosingMsgChecked = True
                    ' The menu item is re-enabled before closing, so it is available again once
                    ' the form is gone.
                    frmMenu.mnuViewNSDLMultiDPRec.Enabled = True
                    Me.Close()
                    Me.Dispose()
                    gcConn.gcConn.Close()
            End Select

            End If
        Catch ex As Exception
            CatchHandler(ex, Me)
        End Try
    End Sub


    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click

        Dim strKRADetails As String = String.Empty
        Dim dtKRADetails As New DataTable
        Dim dtKRADetailsStatus As New DataTable
        ' The PAN is trimmed so that stray spaces are not sent into the query; call 48 uses the
        ' same PAN and user with mode 2.
        strKRADetails = objimpExp.getimportKRADetails(gcConn, 1, ctxtPAN.Text.Trim, UserID)
        dtKRADetails = GetTable(strKRADetails, UserID)
        strKRADetails = objimpExp.getimportKRADetails(gcConn, 2, ctxtPAN.Text.Trim, UserID)
        dtKRADetailsStatus = GetTable(strKRADetails, UserID)

        dtKRADetails.Dispose()
        dtKRADetailsStatus.Dispose()
    End Sub

#End Region

End Class

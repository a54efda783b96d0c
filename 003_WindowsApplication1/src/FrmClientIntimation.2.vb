' Sets up the client intimation screen on load, clears its filters on Escape, and closes it on a
' confirmed exit. Load places the form at the top-left, leaves the option editor enabled and the
' status editor disabled, sets the grid's checkbox editor to store decimal 1 or 0, then calls
' GetClientInt. Escape asks first, then empties the filters and unbinds the grid. Exit re-enables
' the main menu entry, clears and disposes the form, then closes the shared connection.
Partial Public Class FrmClientIntimation
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Page Events"
    Private Sub FrmClientIntimation_KeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode.Equals(Keys.Escape) Then
            ' Answering No leaves every filter and the grid unchanged.
            If LD_MessageBox(CCMValidation050, Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me) = Windows.Forms.DialogResult.No Then Exit Sub
            chkcboclientstatus.Text = ""
            lefirm.Text = ""
            ctxtDatebefore.Text = ""
            leoption.Text = ""
            grconclient.DataSource = Nothing
            ' Removing the columns after unbinding means no columns from the earlier result
            ' remain.
            grvwclient.Columns.Clear()

        End If
    End Sub
    Private Sub FrmClientIntimation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'LD0408-Checkbox column add and intimation report intimation not updating
        LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Dim strclient As String = String.Empty
        Dim stroption As String = String.Empty
        GC.Collect()
        Try
            'Ld0316 Client Intimation with option field drop down
            leoption.Enabled = True
            chkcboclientstatus.Enabled = False

            ' Unchecked and grayed both store 0D, and a null cell shows as grayed.
            RepositoryItemCheckEdit1.ValueChecked = 1D
            RepositoryItemCheckEdit1.ValueUnchecked = 0D
            RepositoryItemCheckEdit1.ValueGrayed = 0D
            RepositoryItemCheckEdit1.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
            grconclient.Enabled = True
            WaitForm.Instance.UpdateProgress("Now Loading Document Type..") : WaitForm.Instance.Enabled = False
            GetClientInt()
        Catch ex As Exception
            LD_MessageBox(ex, Me)
        End Try
    End Sub
#End Region

    Private Sub cmdexit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdexit.Click
        If DevExpress.XtraEditors.XtraMessageBox.Show(CCMValidation060, Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            'For while 2011,2012 selecting and then opening getinttmation reg no lost in that confirmation 15/04/11
            SelectForm = True
            FrmMain.mnuclientintimation.Enabled = True
            grconclient.DataSource = Nothing
            LD_ClearControls(Me)
            Me.Close()
            Me.Dispose(True)
            ' This runs after Dispose, so nothing on the form may be used here.
            cn.gcConn.Close()
        End If
    End Sub


End Class

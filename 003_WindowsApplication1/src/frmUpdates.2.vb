''' <summary>
''' Shows the update document stored in the application resources in a read-only rich text control,
''' with the form placed at the top-left corner. On load, and again whenever the form is maximized,
''' it sends frmMenu's logo and motto controls to the back. On closing, it re-enables five frmMenu
''' menu items and calls SetWorkingSet. Each handler passes any exception to CatchOperations with
''' this form.
''' </summary>
Public Class frmUpdates
    ''' <summary>
    ''' If any assignment throws, the remaining menu items stay disabled and SetWorkingSet is
    ''' skipped.
    ''' </summary>
    Private Sub frmUpdates_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            frmMenu.mnucompparameter.Enabled = True
            frmMenu.mnCompany.Enabled = True
            frmMenu.mnumandatory.Enabled = True
            frmMenu.mnuResetDisplay.Enabled = True
            frmMenu.mnuhelpupdates.Enabled = True
            SetWorkingSet()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmUpdates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        frmMenu.PicApexLogo.SendToBack()
        frmMenu.PnlCntrApexlogo.SendToBack()
        frmMenu.lblapexMoto.SendToBack()
        frmMenu.PnlApexMoto.SendToBack()
        Try
            rchtxtUpdate.ReadOnly = True
            ' The embedded document is written to the temp folder first, overwriting any
            ' earlier copy, because LoadDocument loads it from that path.
            My.Computer.FileSystem.WriteAllBytes(System.IO.Path.Combine(System.IO.Path.GetTempPath(), "updates.docx"), My.Resources.updates, False)
            rchtxtUpdate.LoadDocument(System.IO.Path.Combine(System.IO.Path.GetTempPath(), "updates.docx"))
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmUpdates_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            ' Only the maximized state repeats the reordering done in Load; the minimized and
            ' normal states change nothing.
            If WindowState = FormWindowState.Maximized Then
                frmMenu.PicApexLogo.SendToBack()
                frmMenu.PnlCntrApexlogo.SendToBack()
                frmMenu.lblapexMoto.SendToBack()
                frmMenu.PnlApexMoto.SendToBack()
            ElseIf WindowState = FormWindowState.Minimized Or WindowState = FormWindowState.Normal Then

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class

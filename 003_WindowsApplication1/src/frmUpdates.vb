' Shows the update notes read-only in a window at the top-left corner. The main window's logo and
' motto controls are kept behind it. When the window opens, the embedded document is written to a
' temp file and loaded. When it closes, the main-window menus are re-enabled.
Imports System.Windows.Forms

Public Class frmUpdates

    Private Sub frmUpdates_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' If any step throws, the steps after it are skipped and the error is logged.
            frmMain.mnucompparameter.Enabled = True
            frmMain.mnCompany.Enabled = True
            frmMain.mnumandatory.Enabled = True
            frmMain.mnuResetDisplay.Enabled = True
            frmMain.mnuhelpupdates.Enabled = True
            EnableMenus()
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub

    Private Sub frmUpdates_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0                   'Same top location as the main window.
        Me.Left = 0
        ' Sending these logo and motto controls to the back keeps them from covering this window.
        frmMain.PicApexLogo.SendToBack()
        frmMain.PnlCntrApexlogo.SendToBack()
        frmMain.lblapexMoto.SendToBack()
        frmMain.PnlApexMoto.SendToBack()
        Try
            rchtxtUpdate.ReadOnly = True
            ' Passing False overwrites any existing Updates.doc, so the loaded file always matches
            ' the embedded resource.
            My.Computer.FileSystem.WriteAllBytes(System.IO.Path.Combine(System.IO.Path.GetTempPath(), "Updates.doc"), My.Resources.Updates, False)
            rchtxtUpdate.LoadDocument(System.IO.Path.Combine(System.IO.Path.GetTempPath(), "Updates.doc"))
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub

    Private Sub frmUpdates_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            'If the window is set to maximized.
            If Me.WindowState = FormWindowState.Maximized Then
                ' Repeats the load-time step whenever the window is maximized.
                frmMain.PicApexLogo.SendToBack()
                frmMain.PnlCntrApexlogo.SendToBack()
                frmMain.lblapexMoto.SendToBack()
                frmMain.PnlApexMoto.SendToBack()
                'If the window is set to minimized or normal.
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            End If
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub
End Class

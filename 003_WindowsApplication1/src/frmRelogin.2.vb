' Lets a user log in again from inside the running application, or start a separate session of the
' executable with the entered credentials. Connect copies the user name and lowercased password
' into frmLogin, flags the call as coming from here, and runs frmLogin's own connect handler; it
' finishes only if the public mbRelogin flag has been set True by then. New builds a quoted
' command line and launches another process, then closes this form. Closing re-enables frmMenu
' items, and F1/F2 give help and a user lookup. Text comparison makes every string equality and
' Select Case here case-insensitive.
Option Compare Text

Imports System.Windows.Forms

Public Class frmRelogin
    Dim mcQuery As String
    Dim mExit As Boolean
    Dim mcDir As String = Application.StartupPath
    Dim mcErrormessage As String = "" ''Error Message 
    Dim mcRptPass As String = ""
    Dim mcReportFile As String = ""
    Dim mcLocalFile As String = ""
    Dim mnExch As Integer = 0
    Dim mnRptUnlockResult As Long = 0
    Dim moExcelObject As Object
    Dim mbFlchk As Boolean
    ''' <summary>
    ''' Public so outside code can set it; Connect stops after frmLogin's handler unless it is True.
    ''' </summary>
    Public mbRelogin As Boolean = False

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        mExit = True
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuRelogin)
        Me.Close()
    End Sub

    Private Sub cmdConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnect.Click
        Try
            If ctxtUser.Text.ToString.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter the user name", Me.Text)
                ctxtUser.Focus()
                Exit Sub
            ElseIf ctxtPassword.Text.ToString.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter the Password", Me.Text)
                ctxtPassword.Focus()
                Exit Sub
            Else
                frmLogin.ctxtUser.Text = ctxtUser.Text.Trim
                ' Only the password is lowercased, and only on this path; cmdNew passes the typed
                ' text unchanged.
                frmLogin.cTxtPassword.Text = LCase(ctxtPassword.Text.Trim)
                frmLogin.mbcalledfromrelogin = True
                Try
                    ' Caught separately so a failed login still reaches the mbRelogin check below
                    ' instead of leaving the whole handler.
                    frmLogin.btnConnect_Click(sender, e)
                Catch ex As Exception
                    CatchOperations(ex, Me)
                End Try
                ' The status bar and audit entry change only for a login that set mbRelogin.
                If Not (mbRelogin) Then Exit Sub
                frmMenu.staticitm_UserId.Caption = gcUserId
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Connect, frmMenu.mnuRelogin)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNew.Click
        Try
            If ctxtUser.Text.ToString.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter the user name", Me.Text)
                ctxtUser.Focus()
                Exit Sub
            ElseIf ctxtPassword.Text.ToString.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter the Password", Me.Text)
                ctxtPassword.Focus()
                Exit Sub
            Else
                Dim startInfo As ProcessStartInfo
                startInfo = New ProcessStartInfo
                startInfo.FileName = gcApplPath & "\zensatro.exe"
                ' Each value goes in quotes, a quote in it and the backslashes before a quote or the end escaped (Nothing as an
                ' empty value), so that the new session's command line splits it back as one argument, spaces and all.
                Dim lfQuoted As Func(Of String, String) = Function(v) """" & System.Text.RegularExpressions.Regex.Replace(System.Text.RegularExpressions.Regex.Replace(If(v, ""), "(\\*)""", "$1$1\"""), "(\\+)$", "$1$1") & """"
                ' Arguments are user, password, login type as a number, then firm. A value C:\dir\
                ' becomes "C:\dir\\" and say "hi" becomes "say \"hi\"", so each stays one
                ' argument.
                startInfo.Arguments = lfQuoted(ctxtUser.Text) & " " & lfQuoted(ctxtPassword.Text) & " " & CInt(gLoginType) & " " & lfQuoted(gcFirm)
                Dim ProcParHold As New Process
                ProcParHold.EnableRaisingEvents = True
                ProcParHold.StartInfo = startInfo
                ProcParHold.Start()
                ' Dispose frees this Process object's resources; the started session keeps
                ' running.
                ProcParHold.Dispose()
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Add, frmMenu.mnuRelogin)
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs however the form closes (Exit, New or the window's close box), so the menu items are
    ''' restored on every path.
    ''' </summary>
    Private Sub frmRelogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmMenu.mnucompparameter.Enabled = True
        frmMenu.mnCompany.Enabled = True
        frmMenu.mnumandatory.Enabled = True
        frmMenu.mnuResetDisplay.Enabled = True
        frmMenu.mnuRelogin.Enabled = True
    End Sub

#Region " Help "

    ''' <summary>
    ''' One handler serves both text boxes and all three buttons; sender.name is resolved late-bound
    ''' to pick the help topic.
    ''' </summary>
    Private Sub ctxtUser_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
            ctxtUser.KeyDown, ctxtPassword.KeyDown, cmdConnect.KeyDown, _
            cmdNew.KeyDown, cmdExit.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Dim frmHelp As New frmCommonSearch
                ' pHelpon is "User" only while the search dialog is open and is cleared straight
                ' after, even when nothing is picked.
                pHelpon = "User"
                frmHelp.ShowDialog(Me)
                pHelpon = ""
                If frmHelp.pcSearchRetString <> "" Then
                    Dim RetValue() As String
                    ' The search result holds fields separated by "¥"; only the first, the user
                    ' name, is used.
                    RetValue = Split(frmHelp.pcSearchRetString, "¥")
                    ctxtUser.Text = RetValue(0)
                End If
                frmHelp.Dispose()
            ElseIf e.KeyCode = Keys.F1 Then
                Select Case sender.name
                    Case "ctxtUser"
                        Help.ShowHelp(Me, Application.StartupPath() + "\ZENSATRO.chm", HelpNavigator.TopicId, "1081")
                    Case "ctxtPassword"
                        Help.ShowHelp(Me, Application.StartupPath() + "\ZENSATRO.chm", HelpNavigator.TopicId, "1082")
                    Case "cmdConnect"
                        Help.ShowHelp(Me, Application.StartupPath() + "\ZENSATRO.chm", HelpNavigator.TopicId, "1083")
                    Case "cmdNew"
                        Help.ShowHelp(Me, Application.StartupPath() + "\ZENSATRO.chm", HelpNavigator.TopicId, "1084")
                    ' Matches the button named cmdExit because comparison is case-insensitive.
                    Case "cmdexit"
                        Help.ShowHelp(Me, Application.StartupPath() + "\ZENSATRO.chm", HelpNavigator.TopicId, "1085")

                End Select
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Form-level help topic, separate from the per-control topics above.
    ''' </summary>
    Private Sub frmRelogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2893")
        End If
    End Sub

    Private Sub frmRelogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub frmRelogin_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' When this form is maximized, frmMenu's logo panel, picture and label are pushed behind
        ' other controls; other window states change nothing.
        If Me.WindowState = FormWindowState.Maximized Then
            frmMenu.PicApexLogo.SendToBack()
            frmMenu.PnlCntrApexlogo.SendToBack()
            frmMenu.lblapexMoto.SendToBack()
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then

        End If
    End Sub
#End Region

End Class

' Lets a user log in again as another user while the main window stays open, or start a second
' session of the application with the typed credentials. Connect copies the user name and
' lowercased password into the login form and runs its connect handler in this process. New
' launches frmmain.exe with four quoted arguments instead. F2 fills the user box from a modal
' search and F1 opens a help topic per control. Closing re-enables several menu items on the main
' form, and each action is recorded through ActionAudit against mnuRelogin.
Option Compare Text

Imports DevExpress.XtraEditors

Public Class frmRelogin
   Private pcExitApp As String
   Private pbExit As Boolean
   Private pcAppPath As String = Application.StartupPath
   Private pcUsrId As String = "", pcAid As String = "", pcCname As String = "", pcUpass As String = ""
   Private piAppId As Integer = 0
   Private pnLastLoginId As Long = 0
   Private pobj As Object
   Private pbisClosing As Boolean

   ''' <summary>
   ''' Read after the login form's connect handler returns to decide whether to update the status
   ''' caption and audit the connect; nothing in this class sets it.
   ''' </summary>
   Public mbRelogin As Boolean = False
   Public Sub New()
      MyBase.New()
      'This call is required by the Windows Form Designer.
      InitializeComponent()

      'Add any initialization after the InitializeComponent() call.

   End Sub

   Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
      ' Exit records an Exit action and re-enables the relogin menu item before the form goes
      ' away.
      pbExit = True
      ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMain.mnuRelogin)
      frmMain.mnuRelogin.Enabled = True
      Me.Dispose()
      GC.Collect()
      GC.SuppressFinalize(Me)
      Me.Close()
   End Sub

   Private Sub cmdConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnect.Click
      Dim ex As Exception
      Try
         ' With Option Compare Text, an empty check needs no case handling; the user box is
         ' checked first, so a blank user reports that even when the password is blank too.
         If ctxtUser.Text.ToString.Trim = "" Then
            Dim drr As DialogResult = XtraMessageBox.Show(" Please Select User... !", Me.Text)
            ctxtUser.Focus()
         ElseIf ctxtPassword.Text.ToString.Trim = "" Then
            Dim drr As DialogResult = XtraMessageBox.Show(" Please enter Password... !", Me.Text)
            ctxtPassword.Focus()
         Else
            frmLogin.ctxtUser.Text = ctxtUser.Text.Trim
            ' The password is lowercased before handing it over, so "Secret" reaches the login
            ' form as "secret".
            frmLogin.cTxtPassword.Text = LCase((ctxtPassword.Text.Trim))
            ' Set before the handler call below, so the flag is already in place while that
            ' handler runs.
            frmLogin.mbcalledfromrelogin = True
            Try
               ' A failure here is logged but not rethrown, so the mbRelogin check below still
               ' runs.
               frmLogin.btnConnect_Click(sender, e)
            Catch exception As Exception
               ex = exception
               clsMain.WriteData(ex, Me)
            End Try
            If mbRelogin = True Then
               ' The status bar shows clsMain.gcUserId, not the text typed here.
               frmMain.staticitm_UserId.Caption = clsMain.gcUserId
               ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Connect, frmMain.mnuRelogin)
            End If
         End If
      Catch ex1 As Exception
         ex = ex1
         clsMain.WriteData(ex, Me)
      End Try
   End Sub

   Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
       Try
           If ctxtUser.Text.ToString.Trim = "" Then
               Dim drr As DialogResult = XtraMessageBox.Show(" Please Select User... !", Me.Text)
               ctxtUser.Focus()

           ElseIf ctxtPassword.Text.ToString.Trim = "" Then
               XtraMessageBox.Show(" Please enter Password... !", Me.Text)
               ctxtPassword.Focus()
           Else
               Dim ps As ProcessStartInfo = New ProcessStartInfo()

               ps.FileName = clsMain.gcpath + "\frmmain.exe"

               ' Each value goes in quotes, a quote in it and the backslashes before a quote or the end escaped (Nothing as an
               ' empty value), so that the new session's command line splits it back as one argument, spaces and all.
               Dim lfQuoted As Func(Of String, String) = Function(v) """" & System.Text.RegularExpressions.Regex.Replace(System.Text.RegularExpressions.Regex.Replace(If(v, ""), "(\\*)""", "$1$1\"""), "(\\+)$", "$1$1") & """"
               ' Arguments go in a fixed order: user, password as typed (not lowercased, unlike
               ' Connect), clsMain.gccompidt and clsMain.gcSerName. A user of John Smith becomes
               ' "John Smith", one argument.
               ps.Arguments = lfQuoted(ctxtUser.Text) & " " & lfQuoted(ctxtPassword.Text) & " " & lfQuoted(clsMain.gccompidt) & " " & lfQuoted(clsMain.gcSerName)
               Dim proc As Process = New Process()
               proc.EnableRaisingEvents = True
               proc.StartInfo = ps
               proc.Start()
               ' Disposing only releases this Process object; the started session keeps running.
               proc.Dispose()

               ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Add, frmMain.mnuRelogin)
               ' The form closes only after a successful start; a failed start is caught and
               ' logged, leaving the form open.
               Me.Close()

           End If
       Catch ex1 As Exception
           clsMain.WriteData(ex1, Me)
       End Try
   End Sub

   ''' <summary>
   ''' Runs on every close path, so the main form's menu items are re-enabled even after Connect or
   ''' New.
   ''' </summary>
   Private Sub frmRelogin_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      frmMain.mnucompparameter.Enabled = True
      frmMain.mnCompany.Enabled = True
      frmMain.mnumandatory.Enabled = True
      frmMain.mnuResetDisplay.Enabled = True
      frmMain.mnuRelogin.Enabled = True
      Me.Dispose(True)
   End Sub

   Private Sub MyForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtPassword.KeyDown, ctxtUser.KeyDown, cmdNew.KeyDown, cmdExit.KeyDown, cmdConnect.KeyDown
      Try
         If e.KeyCode = Keys.F2 Then
            Dim objSearch As New frmCommonSearch

            ' The search form reads this global to pick what to search; it is cleared right after
            ' the modal call returns.
            clsMain.gcSearchqs = "User"         'Set Form detail On SearchQuery variable

            objSearch.ShowDialog(Me)
            clsMain.gcSearchqs = ""                                 'Set Empty after data selected

            If objSearch.pcSearchRetString <> "" Then

               ' Only the first field is used: if the search returns "u01" plus gcHelpDeli plus
               ' "Admin", the user box gets "u01".
               Dim pcSearchStr() As String = Split(objSearch.pcSearchRetString, clsMain.gcHelpDeli, , CompareMethod.Text)
               ctxtUser.Text = pcSearchStr(0)
            End If
            objSearch.Dispose()
         ElseIf e.KeyCode = Keys.F1 Then
            'FOR HELP F1 CLICK
            Select Case (sender.name)
               Case ctxtUser.Name
                  Help.ShowHelp(Me, AppDomain.CurrentDomain.BaseDirectory & "help\help.chm", HelpNavigator.TopicId, "2831610")
               Case ctxtPassword.Name
                  Help.ShowHelp(Me, AppDomain.CurrentDomain.BaseDirectory & "help\help.chm", HelpNavigator.TopicId, "2950403")
               Case cmdConnect.Name
                  Help.ShowHelp(Me, AppDomain.CurrentDomain.BaseDirectory & "help\help.chm", HelpNavigator.TopicId, "1510025")
               Case cmdNew.Name
                  Help.ShowHelp(Me, AppDomain.CurrentDomain.BaseDirectory & "help\help.chm", HelpNavigator.TopicId, "1509617")
               Case cmdExit.Name
                  Help.ShowHelp(Me, AppDomain.CurrentDomain.BaseDirectory & "help\help.chm", HelpNavigator.TopicId, "1509686")
            End Select
         End If
      Catch ex1 As Exception
         clsMain.WriteData(ex1, Me)
      End Try
   End Sub

   Private Sub frmRelogin_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      'FOR HELP F1 CLICK
      If e.KeyCode = Keys.F1 Then
         ' F1 on the form opens a topic separate from the per-control ones.
         Help.ShowHelp(Me, AppDomain.CurrentDomain.BaseDirectory & "help\help.chm", HelpNavigator.TopicId, "1509556")
      End If
   End Sub

   Private Sub frmRelogin_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
   End Sub

   Private Sub frmRelogin_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.SizeChanged
      ' Only a maximized relogin form sends the main form's logo, panel and motto label to the
      ' back.
      If WindowState = FormWindowState.Maximized Then
         frmMain.PicApexLogo.SendToBack()
         frmMain.PnlCntrApexlogo.SendToBack()
         frmMain.lblapexMoto.SendToBack()
      End If
   End Sub
End Class

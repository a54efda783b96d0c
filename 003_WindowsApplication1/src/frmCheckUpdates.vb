' Lets the user compare the installed program with the copy on the update server and, after
' agreeing to a disclaimer, download the newer one over FTP. Load fills in the disclaimer and both
' version labels and leaves Download disabled until the agreement box is ticked. A download first
' needs the update-server credentials, then a database lookup that lists the current user among
' the operators of the current company database, then a save location. Closing is allowed only
' through the Exit button's confirmation, which sets Iscloseview and re-enables the main form's
' menu items. Option Compare Text makes this file's string comparisons case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports CCMService.Common
Public Class frmCheckUpdates
    Dim toolbarobj As New LDToolBar
    Dim dt As New DataTable
    Dim objLDcommonFunctions As New LDcommonFunctions
    Dim userid As String
    ''' <summary>
    ''' Stays False until the user confirms in the closeform handler, so FormClosing cancels every
    ''' other close attempt.
    ''' </summary>
    Dim Iscloseview As Boolean
    ''' <summary>
    ''' Raised only by the Exit button and handled in this same class, which asks for confirmation
    ''' before closing.
    ''' </summary>
    Private Event closeform()
    Public isLoad As Boolean
    Public Sub New()
        MyBase.New()
        ' The wait form is shown before the controls are built and hidden again at the end of
        ' Load.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Select Case True with only Case Else always cancels, so the window cannot close while
    ''' Iscloseview is False.
    ''' </summary>
    Private Sub frmCheckUpdates_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not Iscloseview Then
                Select Case True
                    Case Else
                        e.Cancel = True
                End Select
            End If
        Catch ex As Exception
            TORVEDOR.clsLDStatic.GlobalShowError(ex, Me)
        End Try
    End Sub

    Private Sub frmCheckUpdates_closeform() Handles Me.closeform
        ' Only a Yes answer closes the window. No leaves the form open and the main menu items
        ' unchanged.
        If XtraMessageBox.Show("Are you sure you want to close this window?", "CONTOSO NOTIFIER" & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Iscloseview = True
            ' Turns the five main-form menu items back on before the window closes.
            frmCCM.mnucompparameter.Enabled = True
            frmCCM.mnCompany.Enabled = True
            frmCCM.mnumandatory.Enabled = True
            frmCCM.mnuResetDisplay.Enabled = True
            frmCCM.mnucheckupdates.Enabled = True
            Me.Close()
        End If
    End Sub
    Private Sub frmUtilities_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Try
            Dim msg As String = ""
            msg = "By downloading, you’ll be bound to the above mentioned Disclaimer." + Chr(13)
            msg = msg & "If you have any updates, fixes, or improvements in your system before the publication of CCM kindly hit us up and download the latest version." + Chr(13)
            msg = msg & "Disclaimer:" + Chr(13)
            msg = msg & "●	Never send any sensitive, confidential, proprietary, trade secret, or other protected information via this file transfer system." + Chr(13)
            msg = msg & "●	If you hit on the Continue button, you'll be redirected to the below given FTP Page then you may download the file." + Chr(13)
            msg = msg & "No software is inherently secure or error-free and using this software assumes all risks of use and data loss." + Chr(13)
            msg = msg & "●	You are assuming all risks of use and data loss." + Chr(13)
            msg = msg & "●	CONTOSO NOTIFIER is NOT responsible for any incidental, direct, indirect or consequential losses." + Chr(13)
            msg = msg & "●	No warranties with respect to the security and bug freeness of the software code." + Chr(13)
            msg = msg & "If you would like to continue downloading latest version of CCM, You need to agree with the above disclaimer."
            cmeDisclaimer.Text = msg
            Dim presentExePath As String = ""
            Dim LatestExePath As String = ""
            ' The version shown is the exe's last write time next to the version string, for both
            ' the local copy and the copy under strUpdateserverPath.
            presentExePath = Application.StartupPath & "\WindowsApplication1.exe"
            LatestExePath = TORVEDOR.clsLDStatic.strUpdateserverPath & "\WindowsApplication1.exe"
            Dim lastmodified As DateTime = System.IO.File.GetLastWriteTime(presentExePath)
            Dim latestlastmodified As DateTime = System.IO.File.GetLastWriteTime(LatestExePath)
            ctxtLocalversion.Text = TORVEDOR.clsLDStatic.strVersion & " " & lastmodified
            ctxtServerVersion.Text = TORVEDOR.clsLDStatic.strServerVersion & " " & latestlastmodified
            ctxtLocalversion.Enabled = False
            ctxtServerVersion.Enabled = False
            ctxtServerDateTime.Enabled = False
            ' Download stays off until nchkAgreement is checked.
            cmdDownload.Enabled = False
            WaitForm.Instance("", Nothing) = False
        Catch ex As Exception
            TORVEDOR.clsLDStatic.GlobalShowError(ex, Me)
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            RaiseEvent closeform()
        Catch ex As Exception
            TORVEDOR.clsLDStatic.GlobalShowError(ex, Me)
        End Try
    End Sub

    Private Sub cmdDownload_Click(sender As System.Object, e As System.EventArgs) Handles cmdDownload.Click
        Try
            ' Each required setting is checked in turn: username, then password, then server IP.
            ' The first blank one shows a message and stops the download. Because of Option
            ' Compare Text, these checks ignore case.
            If (TORVEDOR.clsLDStatic.Updateserverusername.ToString().Trim = "") Then
                Dim DResult As DialogResult = XtraMessageBox.Show("Update server username is not setup. Please contact System Administrator.", "CONTOSO NOTIFIER" + Me.Text)
                Exit Sub
            ElseIf (TORVEDOR.clsLDStatic.Updateserverpassword.ToString().Trim = "") Then
                XtraMessageBox.Show("Update server " & TORVEDOR.clsLDStatic.GetLanguageText("password") & " is not setup. Please contact System Administrator.", "CONTOSO NOTIFIER" + Me.Text)
                Exit Sub
            ElseIf (TORVEDOR.clsLDStatic.UpdateServerIP.ToString().Trim = "") Then
                XtraMessageBox.Show("Update server IP address is not setup. Please contact System Administrator.", "CONTOSO NOTIFIER" + Me.Text)
                Exit Sub
            Else
                TORVEDOR.clsLDStatic.Updateserverusername = TORVEDOR.clsLDStatic.Updateserverusername.ToString().Trim()
                TORVEDOR.clsLDStatic.Updateserverpassword = TORVEDOR.clsLDStatic.Updateserverpassword.ToString().Trim()
                TORVEDOR.clsLDStatic.UpdateServerIP = TORVEDOR.clsLDStatic.UpdateServerIP.ToString().Trim
                Dim strSQL As String = ""
                Dim strError As String = ""
                Dim dtUserid As New DataTable
                Dim i As Integer = 0
                ' The database name is upper-cased and its single quotes are doubled so it stays
                ' inside the SQL string literal.
                strSQL &= " SELECT  CFOPERATORCODE FROM COMPANIESOPERATOR WHERE CFCOMPANYDBNAME='" & UCase(TORVEDOR.clsLDStatic.databasename.Trim).Replace("'", "''") & "'"
                If TORVEDOR.clsLDStatic.UseEncryptedCalls = "True" Then
                    Dim rndBytes(3) As Byte
                    Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                        rng.GetBytes(rndBytes)
                    End Using
                    ' Four random bytes become a UInt32. Shifting right by 8 keeps the top 24
                    ' bits, and dividing by 2^24 gives a fraction in [0,1). For example,
                    ' 2147483648 >> 8 = 8388608, and 8388608 / 16777216 = 0.5, so Rcnov becomes
                    ' "0.5". The value is stored in shared state and built into the extra
                    ' condition below.
                    TORVEDOR.clsLDStatic.Rcnov = CStr(CSng((BitConverter.ToUInt32(rndBytes, 0) >> 8) / 16777216.0))
                    strSQL &= " AND CFOPERATORCODE||FNLDGETSTANDARDDATE(SYSDATE,'YYYYMMDD')='CCM" & TORVEDOR.clsLDStatic.Rcnov
                    Logger.WriteLog(LogCategory.Trace, " Before Encryption " + strSQL)
                    strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<sql-encryption-key>")
                    Logger.WriteLog(LogCategory.Trace, " After Encryption " + strSQL)
                End If
                ' A Nothing or empty result leaves i at 0, which is treated as not authorized.
                dtUserid = TORVEDOR.ZENSATROAuthentication.LDGetData(strSQL, TORVEDOR.clsLDStatic.databasename, TORVEDOR.clsLDStatic.strDBUser, TORVEDOR.clsLDStatic.ServiceAddresses(0), strError, TORVEDOR.clsLDStatic.UseEncryptedCalls)
                If Not dtUserid Is Nothing Then
                    If dtUserid.Rows.Count > 0 Then
                        For iCount As Integer = 0 To dtUserid.Rows.Count - 1
                            ' Any matching operator code is enough. The code is trimmed, and
                            ' because of Option Compare Text the match ignores case.
                            If dtUserid.Rows(iCount)(0).ToString().Trim = TORVEDOR.clsLDStatic.UserId Then
                                i = 1
                                Exit For
                            End If
                        Next
                    End If
                End If

                If i = 0 Then
                    Dim DResult As DialogResult = XtraMessageBox.Show("You are not authorized to download CCM Update.", "CONTOSO NOTIFIER" + Me.Text)
                Else
                    ' The DialogResult is held as a string. Yes (6) continues and No (7) returns,
                    ' and each is compared after conversion.
                    Dim Response As String = XtraMessageBox.Show("Are you sure you want to download CCM Update from the update server?", "CONTOSO NOTIFIER" + Me.Text, MessageBoxButtons.YesNo)
                    Select Case True
                        Case Response = 6
                            WaitForm.Instance("", Me) = True
                            Dim savefd As New SaveFileDialog
                            savefd.FileName = "WindowsApplication1.exe"
                            savefd.DefaultExt = ".exe"
                            ' Cancelling the save dialog hides the wait form and returns without
                            ' contacting the server.
                            If savefd.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                                WaitForm.Instance("", Nothing) = False
                                Exit Sub
                            End If
                            Dim location As String = savefd.FileName
                            ' downloadupdates shows the wait form itself and reports success or
                            ' errors, so this caller only hides the wait form afterwards.
                            downloadupdates(location)
                            WaitForm.Instance("", Nothing) = False
                            Exit Sub
                        Case Response = 7
                            Exit Sub
                    End Select
                End If
            End If
        Catch ex As Exception
            TORVEDOR.clsLDStatic.GlobalShowError(ex, Me)
        End Try
    End Sub

    Private Sub downloadupdates(ByVal filepath As String)
        WaitForm.Instance("", Me) = True
        Try
            ' The file name is appended straight onto UpdateServerIP. That value must therefore
            ' already be an ftp URL ending in a separator, or the result will not be an
            ' FtpWebRequest.
            Dim url As String = TORVEDOR.clsLDStatic.UpdateServerIP & "WindowsApplication1.exe"
            Dim request As System.Net.FtpWebRequest = System.Net.WebRequest.Create(url)
            request.Credentials = New System.Net.NetworkCredential(TORVEDOR.clsLDStatic.Updateserverusername.ToString().Trim, TORVEDOR.clsLDStatic.Updateserverpassword.ToString().Trim)
            request.KeepAlive = False
            request.UseBinary = True
            request.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
            Using response As System.Net.FtpWebResponse = request.GetResponse()
            Using responseStream As IO.Stream = response.GetResponseStream()
            ' If a folder exists at the chosen path, it is deleted along with its contents so that
            ' the file can be created there.
            If System.IO.Directory.Exists(filepath) Then System.IO.Directory.Delete(filepath, True)
            Using fs As New System.IO.FileStream(filepath, System.IO.FileMode.Create, System.IO.FileAccess.ReadWrite)
            Const buffteLength As Integer = 2048
            Dim buff As Byte() = New Byte(buffteLength - 1) {}
            Dim contentLen As Integer = 0
            ' Copies the file 2048 bytes at a time. Read returns 0 at end of stream, and the last
            ' Write then writes nothing before the loop ends.
            Do
                contentLen = responseStream.Read(buff, 0, buff.Length)
                fs.Write(buff, 0, contentLen)
            Loop While contentLen <> 0
            responseStream.Close()
            fs.Flush()
            fs.Close()
            End Using
            End Using
            response.Close()
            End Using
            WaitForm.Instance("", Nothing) = False
            ' This message is shown only after the response and both streams are closed. Any
            ' failure earlier goes to GlobalShowError instead.
            Dim DRResponse As DialogResult = XtraMessageBox.Show("Selected CCM update has been downloaded and placed on " + filepath, "CONTOSO NOTIFIER" + Me.Text)
        Catch ex As Exception
            TORVEDOR.clsLDStatic.GlobalShowError(ex, Me)
        End Try
    End Sub

    Private Sub cmdCheckDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCheckDetails.Click
        Try
            ' Opens the release notes as a modal dialog, with calledfromcheckupdate set, and
            ' ignores its result.
            Dim frm As New frmreleasenote
            frm.calledfromcheckupdate = True
            frm.StartPosition = FormStartPosition.CenterScreen
            Dim dr As DialogResult = frm.ShowDialog()
        Catch ex As Exception
            TORVEDOR.clsLDStatic.GlobalShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Ticking the agreement turns Download on and unticking turns it off. This is the only handler
    ''' that can enable the button after Load.
    ''' </summary>
    Private Sub nchkAgreement_CheckedChanged(sender As Object, e As EventArgs) Handles nchkAgreement.CheckedChanged
        If nchkAgreement.Checked Then
            cmdDownload.Enabled = True
        Else
            cmdDownload.Enabled = False
        End If
    End Sub
End Class

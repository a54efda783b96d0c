' Shows a software-update screen. On load it fills a disclaimer and shows the local and server
' copies of the executable with their version strings and last-write times. Download stays
' disabled until the agreement box is ticked. A download first checks the FTP settings and the
' user's database role, then asks for confirmation and a save path, and streams the FTP file to
' disk. The form refuses every close until the Exit confirmation sets mbFormClose, and that
' confirmation also re-enables the main menu entries. Option Compare Text makes the string
' comparisons in this file case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Net
Public Class frmCheckUpdates
    Private moLDToolBar As New LDToolBar
    Dim moGridSet As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    Dim mCucat As String
    ''' <summary>
    ''' Read by FormClosing; set True only after the user answers Yes in the exit prompt.
    ''' </summary>
    Dim mbFormClose As Boolean
    Public isLoad As Boolean

    ''' <summary>
    ''' Shows the wait form before the controls are built; the Load handler hides it once the fields
    ''' are filled.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Cancels every close request, from the window's close box or from Me.Close, while mbFormClose
    ''' is still False.
    ''' </summary>
    Private Sub frmCheckUpdates_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If mbFormClose = False Then e.Cancel = True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Raised only by the Exit button and handled inside this form, so the confirmation logic lives
    ''' in one place.
    ''' </summary>
    Private Event frmExit()
    Private Sub frmCheckUpdates_frmExit() Handles Me.frmExit
        Dim lcMsg As String
        Dim lcResult As MsgBoxResult
        lcMsg = "Do You Want To Exit"
        ' The returned DialogResult is compared with MsgBoxResult.Yes, which has the same numeric
        ' value.
        lcResult = XtraMessageBox.Show(lcMsg, ("ZENSATRO - " & Me.Text), MessageBoxButtons.YesNo)
        If lcResult = MsgBoxResult.Yes Then
            ' Must be set before Me.Close, otherwise FormClosing would cancel the close.
            mbFormClose = True
            ' Re-enables main-menu entries, including the one that opens this screen.
            My.Forms.frmMenu.mnucompparameter.Enabled = True
            My.Forms.frmMenu.mnCompany.Enabled = True
            My.Forms.frmMenu.mnumandatory.Enabled = True
            My.Forms.frmMenu.mnuResetDisplay.Enabled = True
            My.Forms.frmMenu.mnucheckupdates.Enabled = True
            Me.Close()
        End If
    End Sub
    Private Sub frmCheckUpdates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Try
            Dim conText As String = ""
            Dim localpath As String
            Dim serverpath As String
            Dim discDate As Date
            Dim ftpDate As Date

            ' The pieces made only of spaces add blank padding between the disclaimer paragraphs.
            conText = "Northwind Systems Pvt Ltd. endeavors to ensure that the data and the other material or software on this web site are correct and "
            conText &= " complete but does not accept liability for any error made or omission from this web site. The published information may not be "
            conText &= " up to date. It is important to check the correct position with Northwind Systems Pvt Ltd."
            conText &= "                                                                                                                           "
            conText &= "                                                                                                   "
            conText &= " You acknowledge that all the propriety rights in the information so received shall remain the property of Northwind Systems "
            conText &= " Pvt Ltd. Reproduction, distribution and transmission of any information contained on this web site is strictly prohibited."
            conText &= "                                                                                                                           "
            conText &= "                                                   "
            conText &= " Northwind Systems Pvt Ltd. shall not be liable for any claims or losses of any nature, arising directly or indirectly from use of "
            conText &= " any data or material or software on this site. Access to this site is a direct confirmation that you have understood and accepted the "
            conText &= " terms and conditions stated above. "

            cmeDisclaimer.Text = conText
            localpath = ""
            serverpath = ""

            ' The local copy is the executable in the application's startup folder.
            localpath = System.Windows.Forms.Application.StartupPath + "\" + "ZENSATRO.EXE"
            ' Both branches build the same path under gcHomePath. For example, a home path of "Z:"
            ' places the server copy in a subfolder directly under that drive.
            If Len(gcHomePath) = 2 Then
                serverpath = gcHomePath + "\" + "ZENSATRO" + "\" + "ZENSATRO.EXE"
            Else
                serverpath = gcHomePath + "\" + "ZENSATRO" + "\" + "ZENSATRO.EXE"
            End If
            ' File.GetLastWriteTime does not throw for a missing file; it returns a fixed
            ' placeholder time instead.
            discDate = File.GetLastWriteTime(localpath)
            ftpDate = File.GetLastWriteTime(serverpath)

            ctxtLocalversion.Text = gclocalver + "  " + CStr(discDate)
            ctxtServerVersion.Text = gcserverver + "  " + CStr(ftpDate)
            ' The version boxes are display-only, and Download waits for the agreement checkbox.
            ctxtLocalversion.Enabled = False
            ctxtServerVersion.Enabled = False
            ctxtServerDateTime.Enabled = False
            cmdDownload.Enabled = False
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            RaiseEvent frmExit()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lcResult As String
        Dim queRole As String
        Dim exeStr As String
        Dim dtrole As DataTable
        Dim j As Integer
        Dim folderpath As String
        Dim roleExists As Integer
        Try

            ' Each FTP setting is checked in turn, and the method stops at the first empty one.
            If gcFTPUserID.ToString.Trim = "" Then
                XtraMessageBox.Show("Please set the FTP User ID In Parameter", ("ZENSATRO - " & Me.Text))
                Exit Sub
            End If

            If gcFTPUserpassword.ToString.Trim = "" Then
                XtraMessageBox.Show("Please set the FTP User Password In Parameter", ("ZENSATRO - " & Me.Text))
                Exit Sub
            End If

            If gcHostname.ToString.Trim = "" Then
                XtraMessageBox.Show("Please set the FTP Host name In Parameter ", ("ZENSATRO - " & Me.Text))
                Exit Sub
            End If

            ' Send  value for to user id and user password & host name 
            gcFTPUserID = gcFTPUserID.ToString.Trim
            gcFTPUserpassword = gcFTPUserpassword.ToString.Trim
            gcHostname = gcHostname.ToString.Trim

            queRole = ""
            exeStr = ""
            dtrole = New DataTable
            roleExists = 0

            ' Lists the database roles granted to the user. The user id is upper-cased to match
            ' how the role view stores names, and its single quotes are doubled so the id stays
            ' inside the quoted literal.
            queRole &= "Select granted_role from dba_role_privs where grantee='" & Replace(UCase(gcUserId.Trim), "'", "''") & "' "
            dtrole = ModDataCall.LD_DataTable(queRole, gcUserId, gcUserPass, gcDataString(0), exeStr)
            ' A Nothing result or an empty table leaves roleExists at 0, so the download is
            ' refused.
            If Not (dtrole Is Nothing) Then
                If (dtrole.Rows.Count > 0) Then
                    For j = 0 To dtrole.Rows.Count - 1 Step 1
                        ' Under Option Compare Text, a role stored as "ftptransfer" also matches.
                        If dtrole.Rows(j)("granted_role").ToString.Trim = "FTPTRANSFER" Then
                            roleExists = 1
                            Exit For
                        End If
                    Next
                End If
            End If
            If roleExists = 0 Then
                XtraMessageBox.Show("FTP Transfer Role not given to user", "ZENSATRO - " & Me.Text)
                Exit Sub
            End If
            lcResult = XtraMessageBox.Show("Do You Want To Download", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo)
            If lcResult = vbYes Then
                ' The wait form opens before the save dialog and is hidden again if the dialog is
                ' cancelled.
                WaitForm.Instance("Downloading...", Me) = True
                Dim SaveFileDialog1 As New SaveFileDialog
                SaveFileDialog1.FileName = "ccmupdate.zip"
                SaveFileDialog1.DefaultExt = ".zip"
                If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                    WaitForm.Instance("Loading...", Nothing) = False
                    Exit Sub
                End If
                folderpath = SaveFileDialog1.FileName
                ' downloadVersion shows its own wait message and hides it when the transfer
                ' succeeds.
                downloadVersion(folderpath)
                WaitForm.Instance("Loading...", Nothing) = False
            ElseIf lcResult = vbNo Then
                Exit Sub
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
        
    End Sub

    ''' <summary>
    ''' Downloads the fixed file name from the FTP host into lcfilepath. Any failure is passed to
    ''' CatchOperations, and the Finally block releases the streams.
    ''' </summary>
    Private Sub downloadVersion(ByVal lcfilepath As String)
        WaitForm.Instance("Downloading Version", Me) = True
        Dim sourcepath As String
        Dim byteRead As Integer
        Dim buffer As Byte()
        Dim filein As FileStream = Nothing
        Dim response As FtpWebResponse = Nothing
        Dim dtream As Stream = Nothing
        Try

            sourcepath = gcHostname & "/" + "ccmupdate.zip"

            Dim request As FtpWebRequest = DirectCast(WebRequest.Create(sourcepath), FtpWebRequest)
            request.Credentials = New NetworkCredential(gcFTPUserID.ToString.Trim, gcFTPUserpassword.ToString.Trim)
            ' KeepAlive False closes the control connection after this one request, and UseBinary
            ' copies the bytes unchanged.
            request.KeepAlive = False
            request.UseBinary = True
            request.Method = WebRequestMethods.Ftp.DownloadFile

            ' Login failures and a missing remote file surface here as a WebException.
            response = DirectCast(request.GetResponse, FtpWebResponse)
            dtream = response.GetResponseStream

            ' A folder with the chosen name is deleted with its contents so the file can be
            ' created at that path.
            If Directory.Exists(lcfilepath) Then
                Directory.Delete(lcfilepath, True)
            End If

            ' FileMode.Create overwrites an existing file of the same name.
            filein = New FileStream(lcfilepath, FileMode.Create, FileAccess.ReadWrite)
            buffer = New Byte(2048 - 1) {}
            byteRead = 0

            ' Copies up to 2048 bytes per read. The final read returns 0, so a zero-length write
            ' occurs and the loop ends. A 5000-byte file, for example, could arrive as 2048, 2048
            ' and 904 bytes.
            Do
                byteRead = dtream.Read(buffer, 0, buffer.Length)
                filein.Write(buffer, 0, byteRead)
            Loop While Not byteRead = 0
            dtream.Close()
            filein.Flush()
            filein.Close()
            response.Close()
            WaitForm.Instance("Loading...", Nothing) = False
            XtraMessageBox.Show("File is downloaded To " + lcfilepath, "ZENSATRO - " & Me.Text)
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' These run after the closes above as well, and closing an already closed stream or
            ' response has no further effect.
            If filein IsNot Nothing Then filein.Close()
            If dtream IsNot Nothing Then dtream.Close()
            If response IsNot Nothing Then response.Close()
        End Try
    End Sub

    Private Sub cmdCheckDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckDetails.Click
        Try
            Dim lcfrmReleasenote As New frmreleasenote
            ' Tells the release-note form it was opened from this screen before it is shown
            ' modally.
            lcfrmReleasenote.calledfromcheckupdate = True
            lcfrmReleasenote.StartPosition = FormStartPosition.CenterScreen
            lcfrmReleasenote.ShowDialog()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
        
    End Sub

    ''' <summary>
    ''' The Download button's enabled state simply follows the agreement checkbox.
    ''' </summary>
    Private Sub nchkAgreement_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nchkAgreement.CheckedChanged
        If nchkAgreement.Checked = True Then
            cmdDownload.Enabled = True
        Else
            cmdDownload.Enabled = False
        End If
    End Sub

End Class

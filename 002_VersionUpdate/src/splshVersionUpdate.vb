' Runs as a splash-style updater that copies a fresh set of program files from its own startup
' folder into an existing install folder. The constructor reads the install folder and a mode flag
' from the first command-line argument, and the Load handler does all the work afterwards. That
' work closes running "dcc" processes, shows the installed dcc.exe product version, and waits for
' the user to confirm. It then overwrites the target files, launches the setup copy in the target
' folder and ends this process.
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.Utils.Drawing.Helpers
Imports System.Reflection
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Public Class splshVersionUpdate
    ''' <summary>
    ''' Not read or written anywhere in this class.
    ''' </summary>
    Public gcVeriondetails As String = ""
    ''' <summary>
    ''' Install folder taken from the command line. Paths are built by appending "\name", so it is
    ''' expected without a trailing backslash.
    ''' </summary>
    Public lcldccmpath As String = ""
    ''' <summary>
    ''' Mode flag from the command line. Only the exact value "RenewL" selects the first branch of
    ''' the Load work; any other value, including the empty default, selects the second.
    ''' </summary>
    Public lclicenseupdate As String = ""

    Public Sub New()
        Try
            InitializeComponent()
            ' Expects the first argument shaped like "folder~flag". With no arguments at all,
            ' CommandLineArgs(0) throws and neither field is set. For "C:\App~RenewL", arr becomes
            ' {"C:\App", "RenewL"}.
            Dim arr As String() = Split(My.Application.CommandLineArgs(0), "~")
            lcldccmpath = arr(0) 'Path of the file location
            ' With an argument such as "C:\App" that has no "~", arr has one element and this line
            ' throws. By then lcldccmpath is already "C:\App", so the form still opens with the
            ' flag left at "".
            lclicenseupdate = arr(1) 'if license based ""

        Catch ex As Exception
            ' Builds a trace from the caught exception with file info, so the line number can be
            ' read from a frame.
            Dim st As System.Diagnostics.StackTrace = New System.Diagnostics.StackTrace(ex, True)
            Dim lastFrame As Integer = st.FrameCount - 1
            ' The last frame is the outermost frame of the trace, which here is this constructor,
            ' not the deepest call that threw. GetFileLineNumber gives 0 when no debug symbols are
            ' available.
            Dim methodName As String = st.GetFrame(st.FrameCount - 1).GetMethod().Name
            Dim line As Integer = st.GetFrame(st.FrameCount - 1).GetFileLineNumber()
            Dim er As DialogResult = XtraMessageBox.Show(ex.Message & " At Line:" & line)
            ' Leaving the constructor does not cancel the form. Load still runs afterwards with
            ' whatever field values were set before the failure.
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Command ids for ProcessCommand; nothing in this class sends or handles this value.
    ''' </summary>
    Public Enum SplashScreenCommand
        SomeCommandId
    End Enum

    ''' <summary>
    ''' Adds no behaviour and passes every command straight to the base splash screen.
    ''' </summary>
    Public Overrides Sub ProcessCommand(ByVal cmd As [Enum], ByVal arg As Object)
        MyBase.ProcessCommand(cmd, arg)
    End Sub

    ''' <summary>
    ''' All update work runs synchronously on the UI thread during Load, inside the helper below.
    ''' </summary>
    Private Sub splshVersionUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        splshVersionUpdate_Load_BK()
    End Sub

    Private Sub splshVersionUpdate_Load_BK()
        Dim lcldccver As String
        ' Asks every process named "dcc" to close through its main window and waits up to 5
        ' seconds for each one. A process that ignores the request keeps running, and copying over
        ' its executable below can then fail because the file is in use.
        For Each p As Process In Process.GetProcessesByName("dcc")
            p.CloseMainWindow()
            p.WaitForExit(5000)
        Next
        lcldccver = lcldccmpath + "\dcc.exe"
        Dim myFileInfo As System.Diagnostics.FileVersionInfo
        ' The target dcc.exe must already exist. GetVersionInfo throws for a missing file, and
        ' nothing in this method catches it.
        myFileInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(lcldccver)
        ' The version read here is the one installed before any copying, because the copies happen
        ' only after the dialog below.
        Dim myVSoNum As String = myFileInfo.ProductVersion
        Threading.Thread.Sleep(20)
        lblVersionNo.Text = myVSoNum
        ' Both branches copy the same file list and end the same way. The "RenewL" path leaves the
        ' version out of its message and makes no backup copy of dcc.exe.
        If lclicenseupdate = "RenewL" Then
            If XtraMessageBox.Show("Version No - " & Chr(13) & "Update installed. Kindly Restart Billing Software", "Version Update - " & Me.Text, MessageBoxButtons.OK) = DialogResult.OK Then
                ' Each copy runs only if the source exists in the updater's own folder and always
                ' overwrites the target. A file missing from the update set leaves the installed
                ' one untouched.
                If System.IO.File.Exists(Application.StartupPath + "\dcc.exe") Then
                    File.Copy(Application.StartupPath + "\dcc.exe", lcldccmpath + "\dcc.exe", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\dcc.exe.config") Then
                    File.Copy(Application.StartupPath + "\dcc.exe.config", lcldccmpath + "\dcc.exe.config", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Client.exe") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Client.exe", lcldccmpath + "\NPCS6.Client.exe", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Client.exe.config") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Client.exe.config", lcldccmpath + "\NPCS6.Client.exe.config", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Data.dll") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Data.dll", lcldccmpath + "\NPCS6.Data.dll", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Data.Repo.dll") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Data.Repo.dll", lcldccmpath + "\NPCS6.Data.Repo.dll", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Reports.exe") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Reports.exe", lcldccmpath + "\NPCS6.Reports.exe", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Reports.exe.config") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Reports.exe.config", lcldccmpath + "\NPCS6.Reports.exe.config", True)
                End If
                ' Debug symbol files are copied alongside the binaries so the installed symbols
                ' match the new builds.
                If System.IO.File.Exists(Application.StartupPath + "\dcc.pdb") Then
                    File.Copy(Application.StartupPath + "\dcc.pdb", lcldccmpath + "\dcc.pdb", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Client.pdb") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Client.pdb", lcldccmpath + "\NPCS6.Client.pdb", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Data.desktop.pdb") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Data.desktop.pdb", lcldccmpath + "\NPCS6.Data.desktop.pdb", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Data.Repo.desktop.pdb") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Data.Repo.desktop.pdb", lcldccmpath + "\NPCS6.Data.Repo.desktop.pdb", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Reports.desktop.pdb") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Reports.desktop.pdb", lcldccmpath + "\NPCS6.Reports.desktop.pdb", True)
                End If

                If System.IO.File.Exists(Application.StartupPath + "\DataSyncNew.exe") Then
                    File.Copy(Application.StartupPath + "\DataSyncNew.exe", lcldccmpath + "\DataSyncNew.exe", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\DataSyncNew.exe.config") Then
                    File.Copy(Application.StartupPath + "\DataSyncNew.exe.config", lcldccmpath + "\DataSyncNew.exe.config", True)
                End If

                If System.IO.File.Exists(Application.StartupPath + "\VALTETIA.NPCS.SyncDeskTop.exe") Then
                    File.Copy(Application.StartupPath + "\VALTETIA.NPCS.SyncDeskTop.exe", lcldccmpath + "\VALTETIA.NPCS.SyncDeskTop.exe", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\VALTETIA.NPCS.SyncDeskTop.exe.config") Then
                    File.Copy(Application.StartupPath + "\VALTETIA.NPCS.SyncDeskTop.exe.config", lcldccmpath + "\VALTETIA.NPCS.SyncDeskTop.exe.config", True)
                End If
                ' The setup executable is copied into the install folder first, so the step below
                ' can duplicate it from there.
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6Setup.exe") Then
                    File.Copy(Application.StartupPath + "\NPCS6Setup.exe", lcldccmpath + "\NPCS6Setup.exe", True)
                End If
                ' The check is on the config file in the startup folder, but the copy duplicates
                ' the setup executable already in the install folder under the _Update name.
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6Setup.exe.config") Then
                    File.Copy(lcldccmpath + "\NPCS6Setup.exe", lcldccmpath + "\NPCS6Setup_Update.exe", True)
                End If
                ' Starts the _Update copy from the install folder. If that file was never created,
                ' Start throws and the End below is never reached.
                Dim lclusermanual As Process = New Process()
                lclusermanual.StartInfo.FileName = lcldccmpath + "\NPCS6Setup_Update.exe"
                Dim obj As Boolean = lclusermanual.Start()
                End
            End If
        Else
            ' Same sequence as the "RenewL" branch, but the dialog shows the version read before
            ' copying and a backup is made before launching.
            If XtraMessageBox.Show("Version No - " & myVSoNum & Chr(13) & "Update installed. Kindly Restart Billing Software", "Version Update - " & Me.Text, MessageBoxButtons.OK) = DialogResult.OK Then
                If System.IO.File.Exists(Application.StartupPath + "\dcc.exe") Then
                    File.Copy(Application.StartupPath + "\dcc.exe", lcldccmpath + "\dcc.exe", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\dcc.exe.config") Then
                    File.Copy(Application.StartupPath + "\dcc.exe.config", lcldccmpath + "\dcc.exe.config", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Client.exe") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Client.exe", lcldccmpath + "\NPCS6.Client.exe", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Client.exe.config") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Client.exe.config", lcldccmpath + "\NPCS6.Client.exe.config", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Data.dll") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Data.dll", lcldccmpath + "\NPCS6.Data.dll", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Data.Repo.dll") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Data.Repo.dll", lcldccmpath + "\NPCS6.Data.Repo.dll", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Reports.exe") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Reports.exe", lcldccmpath + "\NPCS6.Reports.exe", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Reports.exe.config") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Reports.exe.config", lcldccmpath + "\NPCS6.Reports.exe.config", True)
                End If

                If System.IO.File.Exists(Application.StartupPath + "\dcc.pdb") Then
                    File.Copy(Application.StartupPath + "\dcc.pdb", lcldccmpath + "\dcc.pdb", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Client.pdb") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Client.pdb", lcldccmpath + "\NPCS6.Client.pdb", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Data.desktop.pdb") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Data.desktop.pdb", lcldccmpath + "\NPCS6.Data.desktop.pdb", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Data.Repo.desktop.pdb") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Data.Repo.desktop.pdb", lcldccmpath + "\NPCS6.Data.Repo.desktop.pdb", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6.Reports.desktop.pdb") Then
                    File.Copy(Application.StartupPath + "\NPCS6.Reports.desktop.pdb", lcldccmpath + "\NPCS6.Reports.desktop.pdb", True)
                End If

                If System.IO.File.Exists(Application.StartupPath + "\DataSyncNew.exe") Then
                    File.Copy(Application.StartupPath + "\DataSyncNew.exe", lcldccmpath + "\DataSyncNew.exe", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\DataSyncNew.exe.config") Then
                    File.Copy(Application.StartupPath + "\DataSyncNew.exe.config", lcldccmpath + "\DataSyncNew.exe.config", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\VALTETIA.NPCS.SyncDeskTop.exe") Then
                    File.Copy(Application.StartupPath + "\VALTETIA.NPCS.SyncDeskTop.exe", lcldccmpath + "\VALTETIA.NPCS.SyncDeskTop.exe", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\VALTETIA.NPCS.SyncDeskTop.exe.config") Then
                    File.Copy(Application.StartupPath + "\VALTETIA.NPCS.SyncDeskTop.exe.config", lcldccmpath + "\VALTETIA.NPCS.SyncDeskTop.exe.config", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6Setup.exe") Then
                    File.Copy(Application.StartupPath + "\NPCS6Setup.exe", lcldccmpath + "\NPCS6Setup.exe", True)
                End If
                If System.IO.File.Exists(Application.StartupPath + "\NPCS6Setup.exe.config") Then
                    File.Copy(lcldccmpath + "\NPCS6Setup.exe", lcldccmpath + "\NPCS6Setup_Update.exe", True)
                End If
                ' This runs after the copies above, so the backup holds whatever dcc.exe now sits
                ' in the install folder. That is the new build when the startup folder supplied
                ' one.
                File.Copy(lcldccmpath + "\dcc.exe", lcldccmpath + "\Billing_Backup_V.exe", True)
                Dim lclusermanual As Process = New Process()
                lclusermanual.StartInfo.FileName = lcldccmpath + "\NPCS6Setup_Update.exe"
                Dim obj As Boolean = lclusermanual.Start()
                End
            End If
        End If
    End Sub
End Class

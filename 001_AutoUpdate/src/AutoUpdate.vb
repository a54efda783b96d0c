' Drives a self-update of the installed program from this form's timer, with the slow work done on
' background threads. Each tick reads the shared fields that the threads fill in and moves one
' step: it ends the running main program and starts the check thread, waits for _Destination,
' starts the install thread, waits for _CallUpdateErrorMessage, then cleans up, relaunches and
' closes. Both results start with "99" for success or "01" for failure, followed by a path or a
' message.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Microsoft.Win32

Public Class AutoUpdate

    Dim _AutoUpdatePath As String = String.Empty
    Dim _WebServerIp As String = String.Empty
    Dim _CalledBy As String = String.Empty

    ''' <summary>
    ''' Result of CheckUpdate, set by the check thread. It stays empty until that thread finishes,
    ''' and the timer polls for that.
    ''' </summary>
    Dim _Destination As String = String.Empty
    Dim _CheckUpdateThreadStarted As Boolean
    Dim _UpdateThreadStarted As Boolean

    ''' <summary>
    ''' Result of CallUpdate. While it is empty, the install is still running.
    ''' </summary>
    Dim _CallUpdateErrorMessage As String = String.Empty

    Public Sub New(ByVal AutoUpdatePath As String, ByVal WebServerIp As String, ByVal CalledBy As String)
        InitializeComponent()
        _AutoUpdatePath = AutoUpdatePath
        _WebServerIp = WebServerIp
        _CalledBy = CalledBy
    End Sub

    Private Sub AutoUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ProgressBar1.DisplayFormat = ""
        Timer1.Start()
    End Sub

    Private Sub CallCheckUpdate()
        _Destination = CheckUpdate(_CalledBy, _AutoUpdatePath, _WebServerIp)
    End Sub

    Private Sub CallUpdate()
        Dim MainExe As String = CCMInstalledPath
        MainExe &= "ZENSATRO.exe"
        Try
            ' A destination naming the setup executable means a full reinstall. The installer runs
            ' hidden and silent, and Shell waits for it to exit, so the status below is set only
            ' after it finishes. Any other destination is a single executable copied over the
            ' installed one.
            If _Destination.LastIndexOf("\ZENSATRO Setup.exe") > 0 Then
                Shell("""" & _Destination & """ /SP- /VERYSILENT /NORESTART /SUPPRESSMSGBOXES", vbHide, True)
            Else
                File.Copy(_Destination, MainExe, True)
            End If
            _CallUpdateErrorMessage = "99ZENSATRO Update Completed"
        Catch ex As Exception
            _CallUpdateErrorMessage = "01" & ex.Message
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If _CheckUpdateThreadStarted = False Then
                ' Only the first tick starts the check. The flag stops later ticks from starting a
                ' second thread while _Destination is still empty.
                If String.IsNullOrEmpty(_Destination.Trim) Then
                    Dim ps As Process()
                    ' Ends the running main program before its files are replaced. Only the first
                    ' matching process is killed.
                    ps = Process.GetProcessesByName("ZENSATRO")
                    For Each P As Process In ps
                        If P.ProcessName.Trim.ToUpper = "ZENSATRO" Then
                            P.Kill()
                            Exit For
                        End If
                    Next
                    ProgressBar1.DisplayFormat = "Checking Update and Downloading......."
                    Dim th As Thread
                    th = New Thread(AddressOf CallCheckUpdate)
                    th.Start()
                    _CheckUpdateThreadStarted = True
                    Return
                End If
            End If
            If String.IsNullOrEmpty(_Destination.Trim) = True Then
                Return
            End If
            If _UpdateThreadStarted = False Then
                ProgressBar1.DisplayFormat = "Updation Started...."
                ' Every string CheckUpdate returns starts with "99" or "01", so the two-character
                ' prefix is always there. On success the prefix is stripped, and the rest is the
                ' file to install.
                If String.Compare(_Destination.Substring(0, 2), "99") = 0 Then
                    _Destination = _Destination.Substring(2)
                    Dim th As Thread
                    th = New Thread(AddressOf CallUpdate)
                    th.Start()
                    _UpdateThreadStarted = True
                    Return
                Else
                    MessageBox.Show(_Destination.Substring(2), "Auto Update")
                    ProgressBar1.DisplayFormat = "Updation not Completed...."
                    Me.Close()
                    Return
                End If
            End If
            If String.IsNullOrEmpty(_CallUpdateErrorMessage.Trim) Then
                Return
            End If
            If String.Compare(_CallUpdateErrorMessage.Substring(0, 2), "99") = 0 Then
                Timer1.Stop()
                ' Cuts the file name off the destination so that it names the temp download
                ' folder. For example, TempPath\setup.exe becomes TempPath, which the batch file
                ' removes.
                _Destination = _Destination.Substring(0, _Destination.LastIndexOf("\"))

                Dim str As String = String.Empty
                str = CCMInstalledPath
                str &= "ldccmautoupdate.bat"
                Using updater As New StreamWriter(str)
                    updater.WriteLine("@echo off")
                    updater.WriteLine("rmdir /s/q """ & _Destination & """")
                    updater.WriteLine("@ping 127.0.0.1 -n 20 > nul")
                    updater.WriteLine("del """ & str & """")
                    updater.Close()
                End Using
                ProgressBar1.DisplayFormat = "Updation Completed...."
                MessageBox.Show("ZENSATRO Updation Completed", "Auto Update")
                ' The batch file starts without waiting. The updated program is then started from
                ' the install folder, and the form closes.
                Call Shell("""" & str & """", vbHide, False)
                str = str.Replace("ldccmautoupdate.bat", "ZENSATRO.exe")
                Call Shell("""" & str & """", vbMaximizedFocus, False)
                Me.Close()

            Else
                Timer1.Stop()
                MessageBox.Show(_CallUpdateErrorMessage.Substring(2), "Auto Update")
                ProgressBar1.DisplayFormat = "Updation not Completed...."
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Auto Update")
            Timer1.Stop()
            ProgressBar1.DisplayFormat = "Updation not Completed...."
            Me.Close()
        End Try
    End Sub
    
End Class

Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Xunit

' Runs the updater through its Sub Main against update zips served over HTTP on 127.0.0.1.
Public Class AutoUpdateTests

    ' The install folder comes from the registry entry the setup writes; Mono keeps that registry under MONO_REGISTRY_PATH.
    Private Shared ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "autoupdate-" & Guid.NewGuid().ToString("N"))
    Private Shared ReadOnly InstallDir As String = Path.Combine(Root, "install")
    Private Shared ReadOnly NewExe As String = GetType(FactAttribute).Assembly.Location   ' file version 2.9.3

    Shared Sub New()
        Directory.CreateDirectory(InstallDir)
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Root, "registry"))
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\{5C894DD6-8229-42C0-A9C3-23715E7132C8}_is1", "InstallLocation", InstallDir & "\")
    End Sub

    <Fact>
    Public Sub BranchUpdateFetchesTheZipAndPutsTheNewerExeInPlace()
        File.WriteAllText(Path.Combine(InstallDir, "ZENSATRO.exe"), "old")
        Dim zipBytes As Byte()
        Using buffer As New MemoryStream()
            Using archive As New ZipArchive(buffer, ZipArchiveMode.Create)
                archive.CreateEntryFromFile(NewExe, "ZENSATRO.exe")
            End Using
            zipBytes = buffer.ToArray()
        End Using

        RunUpdater(zipBytes)

        Assert.Equal(File.ReadAllBytes(NewExe), File.ReadAllBytes(Path.Combine(InstallDir, "ZENSATRO.exe")))
    End Sub

    <Fact>
    Public Sub NothingOnTheServerLeavesTheInstalledExeAlone()
        File.WriteAllText(Path.Combine(InstallDir, "ZENSATRO.exe"), "installed")

        RunUpdater(Nothing)

        Assert.Equal("installed", File.ReadAllText(Path.Combine(InstallDir, "ZENSATRO.exe")))
    End Sub

    <Fact>
    Public Sub AFailedSetupDownloadEndsTheUpdaterWithAMessage()
        File.WriteAllText(Path.Combine(InstallDir, "ZENSATRO.exe"), "installed")
        Dim started As Date = Now

        RunUpdater(Nothing, "99")

        Assert.True(Now < started.AddSeconds(30), "the updater hung after the setup download failed")
        Assert.Equal("installed", File.ReadAllText(Path.Combine(InstallDir, "ZENSATRO.exe")))
    End Sub

    ' Serves FileCheck.aspx (check: "01" no setup, "99" setup) and update/ZENSATRO.zip, starts the program's entry point (Sub Main) as a
    ' branch ("BR") with version 100, answers each message box the updater shows and, past 30 seconds, closes its window.
    Private Shared Sub RunUpdater(zipBytes As Byte(), Optional check As String = "01")
        Environment.SetEnvironmentVariable("temp", Directory.CreateDirectory(Path.Combine(Root, Guid.NewGuid().ToString("N"))).FullName)
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim baseUrl As String = String.Format("http://127.0.0.1:{0}/", CType(probe.LocalEndpoint, IPEndPoint).Port)
        probe.Stop()
        Using server As New HttpListener()
            server.Prefixes.Add(baseUrl)
            server.Start()
            Dim serving As New Thread(Sub()
                                          While server.IsListening
                                              Dim context As HttpListenerContext
                                              Try
                                                  context = server.GetContext()
                                              Catch ex As HttpListenerException
                                                  Return
                                              End Try
                                              Dim body As Byte() = Nothing
                                              If context.Request.Url.AbsolutePath.EndsWith("/FileCheck.aspx") Then body = Text.Encoding.ASCII.GetBytes(check)
                                              If context.Request.Url.AbsolutePath.EndsWith("/update/ZENSATRO.zip") Then body = zipBytes
                                              If body Is Nothing Then
                                                  context.Response.StatusCode = 404
                                              Else
                                                  context.Response.OutputStream.Write(body, 0, body.Length)
                                              End If
                                              context.Response.Close()
                                          End While
                                      End Sub)
            serving.IsBackground = True
            serving.Start()
            Dim deadline As Date = Now.AddSeconds(30)
            Dim answer As EventHandler = Sub(sender, e)
                                             For Each shown As Form In Application.OpenForms.Cast(Of Form).ToList()
                                                 If shown.Modal OrElse Now > deadline Then shown.Close()
                                             Next
                                         End Sub
            AddHandler Application.Idle, answer
            Try
                GetType(Global.AutoUpdate.AutoUpdate).Assembly.EntryPoint.Invoke(Nothing, {New String() {Path.Combine(Root, "unused"), baseUrl, "BR", "100"}})
            Finally
                RemoveHandler Application.Idle, answer
                server.Stop()
            End Try
        End Using
    End Sub

End Class

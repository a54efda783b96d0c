Imports System.IO
Imports System.Runtime.InteropServices
Imports Xunit

' Runs the updater as its own process under the X display (xvfb-run): its job ends with End, which closes the process.
Public Class VersionUpdateTests
    <DllImport("libX11.so.6")>
    Private Shared Function XOpenDisplay(name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XKeysymToKeycode(display As IntPtr, keysym As UIntPtr) As Byte
    End Function
    <DllImport("libX11.so.6")>
    Private Shared Function XFlush(display As IntPtr) As Integer
    End Function
    <DllImport("libXtst.so.6")>
    Private Shared Function XTestFakeKeyEvent(display As IntPtr, keycode As UInteger, isPress As Boolean, delay As UIntPtr) As Integer
    End Function

    <Fact>
    Public Sub CopiesTheNewerFilesBesideItAndStartsTheSetup()
        Dim root = Path.Combine(Path.GetTempPath(), "versionupdate-" & Guid.NewGuid().ToString("N"))
        Dim update = Path.Combine(root, "update"), app = Path.Combine(root, "app")
        Directory.CreateDirectory(update)
        Directory.CreateDirectory(app)
        Dim built = AppDomain.CurrentDomain.BaseDirectory
        For Each name In {"VersionUpdate.exe", "DevExpress.dll"}
            File.Copy(Path.Combine(built, name), Path.Combine(update, name))
        Next
        File.WriteAllText(Path.Combine(app, "dcc.exe"), "old")
        File.WriteAllText(Path.Combine(update, "dcc.exe"), "new")
        File.WriteAllText(Path.Combine(update, "NPCS6Setup.exe.config"), "")
        File.WriteAllText(Path.Combine(update, "NPCS6Setup.exe"), "#!/bin/sh" & vbLf & "touch ""$(dirname ""$0"")/setup-started""" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(update, "NPCS6Setup.exe") & """").WaitForExit()

        Dim display = XOpenDisplay(IntPtr.Zero)
        Assert.True(display <> IntPtr.Zero, "needs an X display: run the tests under xvfb-run")
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(update, "VersionUpdate.exe") & """ """ & app & "~""") With {.UseShellExecute = False}
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using updater = Process.Start(start)
            ' The updater asks for OK before it copies: press Return until it has ended.
            Dim enter = XKeysymToKeycode(display, New UIntPtr(&HFF0DUI))
            Dim waited = 0
            While Not updater.WaitForExit(1000) AndAlso waited < 60
                XTestFakeKeyEvent(display, enter, True, UIntPtr.Zero)
                XTestFakeKeyEvent(display, enter, False, UIntPtr.Zero)
                XFlush(display)
                waited += 1
            End While
            If Not updater.HasExited Then updater.Kill()
        End Using
        Dim started = Path.Combine(app, "setup-started")
        For i = 1 To 50
            If File.Exists(started) Then Exit For
            Threading.Thread.Sleep(100)
        Next

        Assert.Equal("new", File.ReadAllText(Path.Combine(app, "dcc.exe")))
        Assert.True(File.Exists(Path.Combine(app, "NPCS6Setup_Update.exe")))
        Assert.True(File.Exists(started))
    End Sub
End Class

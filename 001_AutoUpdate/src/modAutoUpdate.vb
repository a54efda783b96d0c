' Holds the update check that the form runs on a worker thread, and the entry point that opens
' that form. Main keeps the installed version from the command line. CheckUpdate asks the web
' server whether a full setup is needed, downloads the zip packages into a temp folder, unzips
' them and compares the unpacked executable with the installed one. Its result starts with "99" or
' "01", followed by the file to install or an error message.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Net
Imports Microsoft.Win32

Module modAutoUpdate

    Dim lnProductVersion As Long

    ''' <summary>
    ''' Install folder, read from the uninstall registry entry. The third argument is used when the
    ''' value is missing. File names are appended to it directly.
    ''' </summary>
    Friend CCMInstalledPath As String = CType(Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\{5C894DD6-8229-42C0-A9C3-23715E7132C8}_is1", "InstallLocation", "D:\ZENSATRO\"), String)

    Public Sub Main(ByVal arg() As String)
        ' Expects four arguments: the local update path, the server base URL, the caller tag and
        ' the installed version. If arg(3) doesn't parse as a Long, the catch below reports the
        ' error.
        If arg.Length < 4 Then
            MessageBox.Show("Error Found in Auto Update", "Auto Update", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        Try
            lnProductVersion = CType(arg(3), Long)
            Application.EnableVisualStyles()
            Application.SetCompatibleTextRenderingDefault(False)
            Application.Run(New AutoUpdate(arg(0), arg(1), arg(2)))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Friend Function CheckUpdate(ByVal CalledBy As String, ByVal AutoUpdatePath As String, ByVal WebServerIp As String) As String
        Try
            Dim lcSETUP As Boolean = False
            Dim lcdestination As String = String.Empty
            Dim zip As New Chilkat.Zip()
            Dim TempPath As String = String.Empty
            TempPath = Environment.GetEnvironmentVariable("temp")
            TempPath &= "\ZENSATRO.001"
            If Directory.Exists(TempPath) = False Then
                Directory.CreateDirectory(TempPath)
            End If
            Dim InstalledPath As String = String.Empty
            InstalledPath = CCMInstalledPath
            ' Callers other than "HO" ask the server, passing the installed version. A reply
            ' starting with "99" means a full setup is required. A reply shorter than two
            ' characters throws in Substring and becomes an "01" result.
            If String.Compare(CalledBy.Trim, "HO") <> 0 Then
                Dim wbserviceurl As String = String.Format("{0}FileCheck.aspx?lcString={1}&lcType=SETUP", WebServerIp, lnProductVersion)
                Dim myHttpWebRequest As HttpWebRequest = DirectCast(WebRequest.Create(wbserviceurl), HttpWebRequest)
                Using myHttpWebResponse As HttpWebResponse = DirectCast(myHttpWebRequest.GetResponse(), HttpWebResponse)
                    Using myStreamReader As New System.IO.StreamReader(myHttpWebResponse.GetResponseStream)
                        Dim Handel As String = myStreamReader.ReadToEnd.Substring(0, 2)
                        lcSETUP = (String.Compare(Handel, "99") = 0)
                    End Using
                End Using
            End If
            zip.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
            If String.Compare(CalledBy.Trim, "HO") <> 0 Then
                ' For these callers, the zips always go into the temp folder. For "HO", they are
                ' read from the AutoUpdatePath given on the command line.
                AutoUpdatePath = TempPath
                Dim client As WebClient
                Dim darray As String
                Dim myfilename As String
                client = New WebClient
                darray = WebServerIp + "update/ZENSATRO Setup.zip"
                myfilename = AutoUpdatePath & "\ZENSATRO Setup.zip"
                If lcSETUP = True Then
                    Try
                        client.DownloadFile(darray, myfilename)
                    Catch ex As Exception
                        Return "01" & ex.Message
                    End Try
                End If
                darray = WebServerIp + "update/ZENSATRO.zip"
                myfilename = AutoUpdatePath & "\ZENSATRO.zip"
                Try
                    client.DownloadFile(darray, myfilename)
                Catch ex As Exception
                    ' When a full setup is required, a failed download of the executable zip is
                    ' ignored, because only the setup zip is used then.
                    If lcSETUP = False Then Return "01" & ex.Message
                End Try
            End If
            If File.Exists(AutoUpdatePath & "\ZENSATRO Setup.zip") = True Then
                zip.OpenZip(AutoUpdatePath & "\ZENSATRO Setup.zip")
                zip.Unzip(TempPath)
                zip.CloseZip()
                Dim lnfileversion As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(TempPath & "\ZENSATRO Setup.exe")
                Dim lnCurrentFileVersion As Long = CType(lnfileversion.FileVersion.Replace(".", "").Trim, Long)
                If lnProductVersion < lnCurrentFileVersion Then
                    lcdestination = TempPath & "\ZENSATRO Setup.exe"
                End If
                lnfileversion = Nothing
            End If
            ' It is an error when a required setup is missing or not newer than the installed
            ' version. The temp folder is removed first.
            If lcSETUP = True AndAlso lcdestination = String.Empty Then
                Directory.Delete(TempPath, True)
                Return "01" & "Same or below Version found in Server Directory. Contact System Administrator"
            End If
            If lcSETUP = False Then
                If File.Exists(AutoUpdatePath & "\ZENSATRO.zip") = True Then
                    zip.OpenZip(AutoUpdatePath & "\ZENSATRO.zip")
                    zip.Unzip(TempPath)
                    zip.CloseZip()
                    Dim lnfileversion As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(TempPath & "\ZENSATRO.exe")
                    Dim lnCurrentFileVersion As Long = CType(lnfileversion.FileVersion.Replace(".", "").Trim, Long)
                    Dim SrcDateTime As Date = File.GetCreationTime(TempPath & "\ZENSATRO.exe")
                    Dim MainDateTime As Date = File.GetCreationTime(InstalledPath & "\ZENSATRO.exe")
                    ' The executable counts as an update when its version is higher. With an equal
                    ' or lower version, it still counts when its creation time is later than the
                    ' installed copy's.
                    If lnProductVersion < lnCurrentFileVersion Then
                        lcdestination = TempPath & "\ZENSATRO.exe"
                    ElseIf Date.Compare(SrcDateTime, MainDateTime) > 0 Then
                        lcdestination = TempPath & "\ZENSATRO.exe"
                    Else
                        Directory.Delete(TempPath, True)
                        Return "01" & "Same or below Version found in Server Directory. Contact System Administrator"
                    End If
                    lnfileversion = Nothing
                Else
                    Directory.Delete(TempPath, True)
                    Return "01" & "No Update Files found in Server Directory. Contact System Administrator"
                End If
            End If
            ' On success the result is "99" followed by the full temp path of the setup or the
            ' executable. Any exception becomes "01" and its message.
            Return String.Format("99{0}", lcdestination)
        Catch ex As Exception
            Return "01" & ex.Message
        End Try
    End Function

End Module

' Prepares the login form when it loads: it checks that today's date parses under a resource
' format, colours the heading by weekday, and shows the product version and a release date. It
' then reads environment variables into shared fields and ends the application when the required
' path is missing or rejected. Next it opens that folder in the Windows shell and creates a set of
' working folders. Finally it runs the registry check and, when bAutoConnect is set, connects.
' Option Compare Text makes every string comparison in this file case-insensitive, including the
' weekday Select Case and the drive checks.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors
Imports TORVEDOR.LoadCONCMPPP1
Imports TORVEDOR.LoadProgCD
Imports LdSchil.LDSchil
Imports WindowsApplication1.LoadCONCMPPP1
Imports WindowsApplication1.spWrLog

Partial Public Class frmLogin
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set to True only when func_checkRegistry fails during OnLoginLoad; nothing in this file
    ''' reads it.
    ''' </summary>
    Private bIsRetry As Boolean

    ''' <summary>
    ''' The steps run in a fixed order: date and culture check, labels, environment paths, folder
    ''' creation, file versions, more folders, then the registry check and auto-connect.
    ''' </summary>
    Public Function OnLoginLoad() As Boolean

        Dim fileVersionInfo1 As System.Diagnostics.FileVersionInfo
        Dim fileVersionInfo2 As System.Diagnostics.FileVersionInfo
        Dim line As String
        Dim line1 As String
        Dim _LenBuf As String
        Dim sDirPathAppCustLog As String = ""

        Dim fFname As String
        Dim fVerInfo As System.Diagnostics.FileVersionInfo

        Me.Cursor = Cursors.Arrow
        btnConnect.ImageIndex = 1

        Try
            ' If today's date cannot round-trip through the resource format, the app keeps running
            ' only when the culture's short date pattern equals that same format; otherwise a
            ' message is shown and End stops the process.
            AppDateOnly.cHML = CDate(Now.Date.ToString(My.Resources.hhmm))
        Catch ex As Exception
            If System.Globalization.CultureInfo.CurrentUICulture.DateTimeFormat.ShortDatePattern = My.Resources.hhmm Then
                'ok
            Else
                Dim dr1 As DialogResult
                dr1 = XtraMessageBox.Show(My.Resources.ddMMyyyy, Me.Text) : End
            End If

        End Try
        With CDate(Now.Date)

            ' A weekday with no matching resource name leaves the heading colour unchanged.
            Select Case .DayOfWeek.ToString
                Case My.Resources.Sunday : PnlHeading.BackColor = Color.Silver
                Case My.Resources.Monday : PnlHeading.BackColor = Color.MediumTurquoise
                Case My.Resources.Tuesday : PnlHeading.BackColor = Color.IndianRed
                Case My.Resources.Wednesday : PnlHeading.BackColor = Color.SandyBrown
                Case My.Resources.Thursday : PnlHeading.BackColor = Color.MediumTurquoise
                Case My.Resources.Friday : PnlHeading.BackColor = Color.MediumOrchid
                Case My.Resources.Saturday : PnlHeading.BackColor = Color.Crimson
            End Select
        End With

        lblVersionNumber.Text = Application.ProductVersion.ToString

        Dim dtRelease As String = ""
        ' The release date is the last write time of a library file under the startup path,
        ' converted through a String and back with CDate in the current culture.
        Dim fiRelease As FileInfo = New FileInfo(Application.StartupPath & My.Resources.dll_lib_schil)
        dtRelease = fiRelease.LastWriteTime
        lblReleaseDate.Text = Format(CDate(dtRelease), My.Resources.hhmm)

        sVerNo = lblVersionNumber.Text.Trim()
        GetVerNo()

        fFname = Application.StartupPath & My.Resources.exe_WindowApplication1
        fVerInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(fFname)
        sVersionInfo = fVerInfo.FileVersion

        cbDriveList.Properties.Items.Clear()
        ' Lists the root name of every drive the system reports, replacing any earlier items.
        cbDriveList.Properties.Items.AddRange(System.IO.DriveInfo.GetDrives().Select(Function(x) x.Name).ToArray)

        Me.Cursor = Cursors.WaitCursor

        ' Environ returns an empty string for an unset variable, which the next check catches.
        cWrkLDPath = Environ(My.Resources.lDONLINEexe)
        cWrkLDData = Environ(My.Resources.lDCCMDATA)
        cWrkLDMessage = Environ(My.Resources.LDMESSAGE)

        ' End terminates the whole process at once, so no later step or caller runs.
        If cWrkLDPath = "" Then
            Dim dr As DialogResult
            dr = XtraMessageBox.Show(My.Resources.ConfigerrMsgIniPath, My.Resources.ConfigErrCaption)
            End
        End If
        If cWrkLDPath = My.Resources.DrvC Or cWrkLDPath = My.Resources.DrvCLower Then
            Dim dr As DialogResult
            dr = XtraMessageBox.Show(My.Resources.IniFileexebyd, My.Resources.ConfigErrCaption)
            End
        End If

        ' Late-bound Shell COM object; the folder is opened in the shell and the return value is
        ' not examined.
        Dim zz = CreateObject(My.Resources.ShellApplication)
        Dim zzret = zz.ShellExecute(zz.NameSpace(cWrkLDPath))

        '20231023 change cust bin path to local pc
        sDirPathOthLocalPc = Application.StartupPath & My.Resources.DoubleSlash
        If Dir(sDirPathOthLocalPc, vbDirectory) = "" Then
            MkDir(sDirPathOthLocalPc)
        End If

        cWorkFolderApp = Environ(My.Resources.CCMAppPath)
        cWorkFolderAppData = Environ(My.Resources.CCMAppData)

        cWorkFolderAppCustBin = (Environ(My.Resources.CCMAppCust) + My.Resources.CCMApp_BINCCMpathFolder) 'CCMApp bin -> CCM Folder App Cust bin path
        Try
            tmpDir = ""
            ' For a two-character drive path, the bin folder is built from the startup path minus
            ' its first three characters; for example, a startup path of C:\App\Run contributes
            ' App\Run.
            If Len(cWrkLDPath) = 2 Then
                tmpDir = cWrkLDPath & My.Resources.DrvD & Application.StartupPath.Trim.Substring(3, Len(Application.StartupPath) - 3) & My.Resources.bin
            Else
                tmpDir = cWrkLDPath & My.Resources.bin 'CCMApp bin -> CCM Folder App Cust bin path
            End If

            If Dir(tmpDir, vbDirectory) = "" Then
                MkDir(tmpDir)
            End If
        Catch ex As Exception
            Dim dr As DialogResult
            dr = ShowMessage(ex.Message, My.Resources.Attention, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            ' The only explicit Return in the method; the wait cursor set earlier stays in place
            ' on this path.
            Return False
        End Try

        '1st file to check
        fFname = Application.StartupPath & My.Resources.exe_WindowApplication1

        fileVersionInfo1 = System.Diagnostics.FileVersionInfo.GetVersionInfo(fFname)
        line1 = fVerInfo.FileVersion
        cWrkVer_WindowApplication1 = line1

        '2nd file to check
        If Len(cWrkLDPath) = 2 Then _LenBuf = cWrkLDPath & My.Resources.ClientLevel_dll Else _LenBuf = cWrkLDPath & My.Resources.ClientLevel_dll

        ' GetVersionInfo throws when the file is missing, and this call sits outside any Try, so
        ' that exception reaches the caller of OnLoginLoad.
        fileVersionInfo2 = System.Diagnostics.FileVersionInfo.GetVersionInfo(_LenBuf)
        line = fileVersionInfo2.FileVersion
        cWrkVer_ClientLevel_dll = line

        ' Each folder is created only if Dir reports it absent. The first exception skips the
        ' remaining folders, the registry check and auto-connect, and is passed to IgnoreMe.
        Try
            sDirPathAppCustLog = Application.StartupPath & My.Resources.log
            If Dir(sDirPathAppCustLog, vbDirectory) = "" Then
                MkDir(sDirPathAppCustLog)
            End If

            sDirPathAppCustLog = sDirPathOthLocalPc & My.Resources.log
            If Dir(sDirPathAppCustLog, vbDirectory) = "" Then
                MkDir(sDirPathAppCustLog)
            End If

            sDirPathAppCustLog = sDirPathOthLocalPc
            If Dir(sDirPathAppCustLog, vbDirectory) = "" Then
                MkDir(sDirPathAppCustLog)
            End If

            sDirPathAppCustLog = sDirPathOthLocalPc & My.Resources.gEN
            If Dir(sDirPathAppCustLog, vbDirectory) = "" Then
                MkDir(sDirPathAppCustLog)
            End If

            sDirPathAppCustLog = sDirPathOthLocalPc & My.Resources.gENTXT
            If Dir(sDirPathAppCustLog, vbDirectory) = "" Then
                MkDir(sDirPathAppCustLog)
            End If

            sDirPathAppCustLog = sDirPathOthLocalPc & My.Resources.gENtemplates
            If Dir(sDirPathAppCustLog, vbDirectory) = "" Then
                MkDir(sDirPathAppCustLog)
            End If

            sDirPathAppCustLog = sDirPathOthLocalPc & My.Resources.gENTXTTEMPLATEShGR
            If Dir(sDirPathAppCustLog, vbDirectory) = "" Then
                MkDir(sDirPathAppCustLog)
            End If

            sDirPathAppCustLog = sDirPathOthLocalPc & My.Resources.gENTXTTEMPLATESeMAIL_FAX
            If Dir(sDirPathAppCustLog, vbDirectory) = "" Then
                MkDir(sDirPathAppCustLog)
            End If

            sDirPathAppCustLog = sDirPathOthLocalPc & My.Resources.gENTXTTEMPLATESgENFAX
            If Dir(sDirPathAppCustLog, vbDirectory) = "" Then
                MkDir(sDirPathAppCustLog)
            End If

            sDirPathAppCustLog = sDirPathOthLocalPc & My.Resources.gENhAR
            If Dir(sDirPathAppCustLog, vbDirectory) = "" Then
                MkDir(sDirPathAppCustLog)
            End If

            sDirPathAppCustLog = Application.StartupPath & My.Resources.hArSPDF
            If Dir(sDirPathAppCustLog, vbDirectory) = "" Then
                MkDir(sDirPathAppCustLog)
            End If

            ' This resource path is used as given, not joined to the startup path.
            sDirPathAppCustLog = My.Resources.LocalWorkDir
            If Dir(sDirPathAppCustLog, vbDirectory) = "" Then
                MkDir(sDirPathAppCustLog)
            End If

            ' The login tab is selected before the registry check so that any closing or
            ' auto-connect starts from that page.
            tabctrlLogin.SelectedTabPage = tbpageLogin

            ' A failed registry check marks a retry, and the form is closed when auto-connect is
            ' on.
            If Not func_checkRegistry() Then
                bIsRetry = True
                If bAutoConnect = True Then Me.Close()
            End If
            If bAutoConnect = True Then Call AutoConnect()
        Catch ex As Exception
            Call IgnoreMe(ex, Me)
        End Try
        ' Restores the normal cursor after the folder work, whether it succeeded or an exception
        ' was passed to IgnoreMe.
        Me.Cursor = Cursors.Arrow

    End Function


End Class

' Drives the start-up and login screen of the client application: Load colours the header by
' weekday, reads the server, database and local-folder environment variables, and ends the process
' when no server is set, when the server matches one of two refused values, or when the running
' client's file version differs from the copy under the server's CCMClient folder. It then creates
' the local working folders, checks the client index files and shows the login tab. The remaining
' handlers switch between the disclaimer and login tabs, set keyboard focus and swap the connect
' button image. Option Compare Text makes every "=" and "<>" string test here case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Security.Cryptography

Imports DevExpress.XtraRichEdit
Imports System.Xml
Imports DevExpress.XtraRichEdit.Commands
Imports System.Drawing.Printing
Imports System.ServiceModel
Imports CCMService.Entity
Imports TORVEDOR
Imports System.Data.SqlClient
Imports DevExpress.XtraPdfViewer.Commands
Imports DevExpress.Data
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.XtraRichEdit.Commands.Internal
Imports System.Net.NetworkInformation
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraSpreadsheet
Imports System.Security.Policy

Partial Public Class frmLogin2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set to True only on the paths that close the form from here: the reject button and a failed
    ''' index-file check.
    ''' </summary>
    Dim blnChangePasswordComplete As Boolean

    ''' <summary>
    ''' Steps run in a fixed order: the version check must pass before any local folder is created.
    ''' Each "End" stops the whole process at once, without running further code in this Sub.
    ''' </summary>
    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strOldAppPath As String = ""
        Dim clientFilePath As String = ""
        Dim strWantVersion As String = ""
        Dim strServerClientVersion As String = ""
        Dim strTempPath As String = ""


        Me.Cursor = Cursors.Arrow
        btnConnect.ImageIndex = 1

        ' This holds today's date with the time part cleared.
        gdtmClient = Now.Date
        ' DayOfWeek.ToString returns the enum's English name whatever the user's culture, so
        ' exactly one branch matches. Tuesday and Friday share a colour.
        If Now.Date.DayOfWeek.ToString = "Monday" Then
            Me.PnlHeading.BackColor = Color.Silver
        ElseIf Now.Date.DayOfWeek.ToString = "Tuesday" Then
            Me.PnlHeading.BackColor = Color.MediumTurquoise
        ElseIf Now.Date.DayOfWeek.ToString = "Wednesday" Then
            Me.PnlHeading.BackColor = Color.IndianRed
        ElseIf Now.Date.DayOfWeek.ToString = "Thursday" Then
            Me.PnlHeading.BackColor = Color.SandyBrown
        ElseIf Now.Date.DayOfWeek.ToString = "Friday" Then
            Me.PnlHeading.BackColor = Color.MediumTurquoise
        ElseIf Now.Date.DayOfWeek.ToString = "Saturday" Then
            Me.PnlHeading.BackColor = Color.MediumOrchid
        ElseIf Now.Date.DayOfWeek.ToString = "Sunday" Then
            Me.PnlHeading.BackColor = Color.Crimson
        End If
        lblVersionNumber.Text = Application.ProductVersion.ToString()
        gClientVersion = lblVersionNumber.Text.Trim
        IniGlobalVariables()

        ' GetVersionInfo throws if the file is absent, and no Try surrounds this call, so the
        ' exception leaves Load.
        Dim clientAssemblyFilePath As String = System.Windows.Forms.Application.StartupPath & "\ZENSATRO.exe"
        Dim info As FileVersionInfo = FileVersionInfo.GetVersionInfo(clientAssemblyFilePath)
        strClientVersion = info.FileVersion
        Dim drive As Integer = 0
        cbDriveList.Properties.Items.Clear()
        ' Adds each drive root name, for example "C:\", to the combo box.
        For drive = 0 To DriveInfo.GetDrives.Count - 1
            cbDriveList.Properties.Items.Add(DriveInfo.GetDrives(drive).Name)
        Next

        ' read env variable
        Me.Cursor = Cursors.WaitCursor


        ' Environ returns an empty string for an unset variable, so an unset GCLS_SERVER is caught
        ' by the test below.
        strSource = Environ("GCLS_SERVER")
        strDestination = Environ("GCLS_DATABASE")
        strLocalPath = Environ("GCLS_LOCAL_FOLDER")
        If strSource = "" Then
            Dim dr As DialogResult = XtraMessageBox.Show("Aucun serveur trouvé.", "Login")
            End
        End If

        If strSource = "nous non_plus" Or strSource = "PROD_DQpourPROD" Then
            XtraMessageBox.Show("Version Obsolète veuillez vous connecter sur CCM", "Login")
            End
        End If

        ' Late-bound COM object created from its ProgID, so its members are resolved only at run
        ' time.
        Dim objclient As Object = CreateObject("CCMService.Authentication.BusinessClient")
        Dim objServer As Object = objclient.GetServer(objclient.GetPhysicalServer(strSource))

        strLocalRelPath = Application.StartupPath & "\Sauve_Server\"
        ' Dir with vbDirectory returns "" when the folder does not exist. MkDir creates one level
        ' only, so the parent folder must already exist.
        If Dir(strLocalRelPath, vbDirectory) = "" Then
            MkDir(strLocalRelPath)
        End If

        'application location 
        strLocalApplication = Environ("LOCALAPPDATA")
        strDrive = Environ("HOMEDRIVE")
        strUserFlsName = Environ("USERPROFILE") & "\Documents"
        ' A failure while building or creating the server-side client folder shows a message, and
        ' loading continues.
        Try
            ' local path client    
            strCCMClientPath = ""
            ' A two-character source is treated as a drive such as "D:". With StartupPath
            ' "C:\Apps\Client" (14 characters), Substring(3, 11) gives "Apps\Client", so the path
            ' becomes "D:\Apps\Client\CCMClient\".
            If Len(strSource) = 2 Then
                strCCMClientPath = strSource & "\" & Application.StartupPath.Trim.Substring(3, Len(Application.StartupPath) - 3) & "\CCMClient\"
            Else
                strCCMClientPath = strSource & "\CCMClient\"
            End If
            If Dir(strCCMClientPath, vbDirectory) = "" Then
                MkDir(strCCMClientPath)
            End If

        Catch ex As System.Exception
            Dim dr As DialogResult = fctShowMsgBox(ex.Message, "Header", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
        End Try


        'get client version

        clientFilePath = Application.StartupPath & "\ZENSATRO.exe"
        Dim fvi = FileVersionInfo.GetVersionInfo(clientFilePath)
        ' Both values come from ZENSATRO.exe in the startup folder, so this is the running copy's
        ' version.
        strServerClientVersion = info.FileVersion
        strClientTrackVersion = strServerClientVersion

        ' Application existing 
        If Len(strSource) = 2 Then
            strOldAppPath = strSource & "\CCMClient\ZENSATRO.exe"
        Else
            strOldAppPath = strSource & "\CCMClient\ZENSATRO.exe"
        End If

        Dim fviOld = FileVersionInfo.GetVersionInfo(strOldAppPath)
        strWantVersion = fviOld.FileVersion
        gOldAppClientTrackVersion = strWantVersion

        If strWantVersion <> strServerClientVersion Then
            Dim dr As DialogResult = XtraMessageBox.Show("Votre Version : " & strWantVersion & " est obsolète, la version actuelle est " & strServerClientVersion, "Header")
            End
        End If
        ' The folders are created in sequence. The first failure skips the remaining folders, the
        ' index check and LoadReportType, and goes to fctShowCCMMSg.
        Try
            strTempPath = Application.StartupPath & "\Temp"
            If Dir(strTempPath, vbDirectory) = "" Then
                MkDir(strTempPath)
            End If
            strTempPath = strLocalRelPath & "\Temp"
            If Dir(strTempPath, vbDirectory) = "" Then
                MkDir(strTempPath)
            End If
            ' strLocalRelPath was already created near the top of Load, so this test normally
            ' finds it.
            strTempPath = strLocalRelPath
            If Dir(strTempPath, vbDirectory) = "" Then
                MkDir(strTempPath)
            End If
            strTempPath = strLocalRelPath & "\DB"
            If Dir(strTempPath, vbDirectory) = "" Then
                MkDir(strTempPath)
            End If
            strTempPath = strLocalRelPath & "\Log"
            If Dir(strTempPath, vbDirectory) = "" Then
                MkDir(strTempPath)
            End If
            strTempPath = strLocalRelPath & "\XML"
            If Dir(strTempPath, vbDirectory) = "" Then
                MkDir(strTempPath)
            End If
            strTempPath = strLocalRelPath & "\Config"
            If Dir(strTempPath, vbDirectory) = "" Then
                MkDir(strTempPath)
            End If
            strTempPath = strLocalRelPath & "\Reports"
            If Dir(strTempPath, vbDirectory) = "" Then
                MkDir(strTempPath)
            End If
            strTempPath = strLocalRelPath & "\Export"
            If Dir(strTempPath, vbDirectory) = "" Then
                MkDir(strTempPath)
            End If
            strTempPath = strLocalRelPath & "\Import"
            If Dir(strTempPath, vbDirectory) = "" Then
                MkDir(strTempPath)
            End If
            strTempPath = Application.StartupPath & "\DB"
            If Dir(strTempPath, vbDirectory) = "" Then
                MkDir(strTempPath)
            End If
            ' A fixed folder on drive C:, created whatever strSource or the startup path is.
            strTempPath = "C:\CCMClient"
            If Dir(strTempPath, vbDirectory) = "" Then
                MkDir(strTempPath)
            End If

            Me.tabctrlLogin.SelectedTabPage = tbpageLogin


            ' Close does not leave this Sub, so LoadReportType still runs after a failed check.
            If Not CheckClientIndexFiles() Then

                blnChangePasswordComplete = True
                Me.Close()
            End If
            LoadReportType()

        Catch ex As Exception
            fctShowCCMMSg(ex, Me)

        End Try


        ' Skipped if an exception escapes Load before this line, which leaves the wait cursor
        ' showing.
        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Validated fires after focus leaves the box and validation succeeds. Nothing sets the image
    ''' back to 1 when the password is cleared.
    ''' </summary>
    Private Sub cTxtPassword_Validated(sender As Object, e As EventArgs) Handles cTxtPassword.Validated
        If cTxtPassword.Text <> "" Then
            btnConnect.ImageIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' When focus leaves the exit button, it returns to the user field, so tabbing cycles back to
    ''' the start.
    ''' </summary>
    Private Sub btnExit_Validated(sender As Object, e As EventArgs) Handles btnExit.Validated
        ctxtUser.Focus()
    End Sub

    ''' <summary>
    ''' Shows the disclaimer tab. The method has no Handles clause, so it runs only if a handler is
    ''' attached by other code.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Me.tabctrlLogin.SelectedTabPage = Me.tbpageDisclaimer

    End Sub

    ''' <summary>
    ''' Returns to the login tab. Like LinkLabel1_LinkClicked, it has no Handles clause.
    ''' </summary>
    Private Sub LinkLabel11_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Me.tabctrlLogin.SelectedTabPage = Me.tbpageLogin

    End Sub

    ''' <summary>
    ''' Sets the flag before closing, as the failed index check in Load does.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles butReject.Click
        blnChangePasswordComplete = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Does nothing unless the read-conditions box is checked. Focus returns False when the control
    ''' cannot take focus, and f is not used afterwards.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles butAccept.Click
        If chkReadCondition.Checked Then
            Me.tabctrlLogin.SelectedTabPage = Me.tbpageLogin
            Dim f As Boolean
            f = ctxtUser.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Focus is set in Shown rather than in Load, because a control cannot take focus before its
    ''' form is visible.
    ''' </summary>
    Private Sub frmLogin2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim f As Boolean
        f = ctxtUser.Focus()
    End Sub


End Class

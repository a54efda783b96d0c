' Runs the main MDI menu window: it confirms exit, reconnects and initialises the session on load,
' restores the user's tile layout, can start a background mail thread, and opens child forms from
' menu items. On load, unless blsourcepgm is set, a login form reconnects silently with the stored
' credentials. The form then reads the server date, builds menus and permissions, and marks the
' user active. Closing works only after menuexitt sets blexitapp, because FormClosing cancels
' every other close. Each query follows one pattern: constants are joined into SQL, and when
' gF_CONNECTIONCODE equals m00004253 a random suffix is appended and the text is encrypted, with
' logging before and after.
Option Compare Text
Imports System
Imports System.IO
Imports DevExpress.XtraLayout
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports System.Data
Imports System.Data.SqlClient
Imports CCMService.Common
Imports System.Windows.Forms.Application
Imports System.IO.File
Imports System.IO.FileStream
Imports System.IO.Path
Imports System.Globalization
Imports System.Security
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Dim idleCheck As cIdleTimeStool
    ''' <summary>
    ''' Set from GetBranchName during Load, which ends the program when the result equals
    ''' LDmsg(3217).
    ''' </summary>
    Dim tablename As String
    ''' <summary>
    ''' Path of the copied mail file, filled by loadmailagent before the mail thread starts.
    ''' </summary>
    Dim localmailfileopen As String

    Private Sub menuexitt_ItemClick(sender As Object, e As ItemClickEventArgs) Handles menuexitt.ItemClick
        Dim msg As DialogResult
        msg = XtraMessageBox.Show(m00000129, lblsureexit, MessageBoxButtons.YesNo)

        If msg = DialogResult.Yes Then

            'close active child
            If Me.MdiChildren.Length > 0 Then
                XtraMessageBox.Show("Please close " + Chr(13) + Chr(13) + Me.ActiveMdiChild.Text + Chr(13) + Chr(13) + " form first!!!", lblsureexit)
            Else
                ' Setting the flag before Close is what lets frmMenu_Closing accept the close
                ' instead of cancelling it.
                blexitapp = True
                ' For the Telecollection version, connectionctrl.txt in the startup folder is
                ' removed on exit.
                If GB_VERSION(1) = "Telecollection" Then
                    gF_strfullpath = Application.StartupPath + "\"
                    If System.IO.File.Exists(gF_strfullpath + "connectionctrl.txt") = True Then
                        System.IO.File.Delete(gF_strfullpath + "connectionctrl.txt")
                    End If
                End If
                Me.Close()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancels every close, including the window's close box, unless blexitapp is True. Otherwise
    ''' it marks the user inactive, undoing changeuserstatus(True) from Load, and ends the process
    ''' with End.
    ''' </summary>
    Private Sub frmMenu_Closing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If blexitapp = False Then
            e.Cancel = True
        Else
            changeuserstatus(False)
            End
        End If
    End Sub

    Private Sub frmMenu_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        ntmcount = 0
    End Sub

    Private Sub frmMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reconnects through a hidden login form using the stored login id and password. If
        ' OnConnect or AfterConnectValidate fails, the rest of Load is skipped, so menus and
        ' permissions are never set up.
        If blsourcepgm = False Then
            Dim loginForm As New frmLogin()
            Dim connectionlevel As Boolean = loginForm.OnLoginLoad()
            loginForm.ctxtUser.Text = gF_loginid
            loginForm.cTxtPassword.Text = ghl7_3
            If Not loginForm.OnConnect(False, gF_loginid, ghl7_3, gci_currentconnection) Then
                loginForm.Dispose()
                Exit Sub
            End If
            If Not loginForm.AfterConnectValidate() Then
                loginForm.Dispose()
                Exit Sub
            End If
            loginForm.Dispose()
        End If

        Try


            idleCheck = New cIdleTimeStool()
            Dim strday, strmonth, stryear As String
            Dim ldcommon, commonfunct As New LDcommonFunctions
            Dim strSQL As String = ""
            Dim tableDetails As New DataTable
            Me.KeyPreview = True
            ' Without any connection entries the program ends at once.
            If strarrcon.Count = 0 Then
                Dim msg As DialogResult
                msg = XtraMessageBox.Show("Please set connection...", "exit")
                End
            End If

            Cursor = Cursors.Arrow
            ' The second connection entry is appended to the window title.
            Text = Text + strarrcon(1)

            ' Sends the logo and motto controls behind the other controls so they act as a
            ' background.
            PicApexLogo.SendToBack()
            PnlCntrApexlogo.SendToBack()
            lblapexMoto.SendToBack()
            PnlApexMoto.SendToBack()
            PnlCntrApexlogo.BorderStyle = BorderStyles.NoBorder
            PicApexLogo.Properties.BorderStyle = BorderStyles.NoBorder
            PicApexLogo.BackColor = Color.Transparent
            PicApexLogo.Properties.UseParentBackground = True

            staticitm_UserId.Caption = gF_loginid
            tablename = GetBranchName()
            If tablename = LDmsg(3217) Then
                End
            End If
            ' Reset to False so that only the exit menu can close the form later.
            blexitapp = False

            strday = DateTime.Today.Day
            strmonth = DateTime.Today.Month
            stryear = DateTime.Today.Year
            strSQL = strSQL + m00002620
            strSQL = strSQL + m00000262
            ' Same conditional random-suffix and encryption step used by every query in this form.
            If gF_CONNECTIONCODE = m00004253 Then
                gch_strrand = Rnd()
                strSQL = strSQL + m00004256 + gch_strrand
                Logger.WriteLog(LogCategory.OtherInfo, m00004261 + strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, m00004260)
                Logger.WriteLog(LogCategory.OtherInfo, m00004259 + strSQL)
            End If
            Dim strerrormessage As String = String.Empty
            tableDetails = ExecuteUnboundSQLQuery(strSQL, gF_loginid, ghl7_3, GB_VERSION(0), strerrormessage, gF_CONNECTIONCODE)

            ' Success requires the first two characters of the error text to equal m00004254.
            ' Otherwise the text from index 3 on is shown and Load stops. A message shorter than
            ' two characters makes Substring throw, which the Catch reports.
            If Not (strerrormessage.Substring(0, 2) = m00004254) Then

                Dim msg1 As System.Windows.Forms.DialogResult
                msg1 = XtraMessageBox.Show(strerrormessage.Substring(3), m00004255, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub 'Added to implement this functionality.
            End If

            ' The first cell of the first row must be two-digit month, two-digit day and
            ' four-digit year separated by slashes. Any other shape throws and is reported by the
            ' Catch.
            gD_currentdate = Date.ParseExact(tableDetails.Rows(0).Item(0), "MM/dd/yyyy", New CultureInfo(m00002953))

            stBarCurDate.Caption = CStr(gD_currentdate)
            stBarCurVersion.Caption = gL_strProgramversion
            Text = Text + m00002151 + gL_strProgramversion
            Call SetMenu()
            ' The password-expiry prompt runs only when both the database version and the
            ' password-change status match.
            If strDatabase_version = m00002315 And gB_password_change = PasswordChangeStatus.Required Then
                PasswordExpiry()
            End If
            Call SetButtonPermissions()
            ' These two menu items are visible only when the seventeenth connection entry equals
            ' m00004268.
            baritemutilastlogin.Visibility = IIf(strarrcon(16) = m00004268, BarItemVisibility.Always, BarItemVisibility.Never)
            mnuexpnsdlmodclpoa.Visibility = BarItemVisibility.Always
            mnuutireport2.Visibility = IIf(strarrcon(16) = m00004268, BarItemVisibility.Always, BarItemVisibility.Never)
            ' Once today's date passes the date held in m00004269, this import menu item is
            ' hidden.
            If Now.Date > CDate(m00004269) Then

                mnuimputi90fieldsdata.Visibility = BarItemVisibility.Never
            End If

            ' Marks the user active for the session, paired with changeuserstatus(False) in
            ' frmMenu_Closing.
            changeuserstatus(True)
            SplitContainerControl1.Panel1.Hide()
            changetheme()
            SplitContainerControl1.Collapsed = True
            DockPanel1.Visibility = DockVisibility.AutoHide
            AddHandler DirectCast(Me.LookAndFeel, UserLookAndFeel).StyleChanged, AddressOf OnStyleChanged
            AssignClickEvent(Me)
            loadpathnew_check()
            DockPanel1.HideSliding()
            ' When gF_tabbedmdi equals m00002315, a tabbed MDI manager attached to this form shows
            ' child forms as tabs.
            If gF_tabbedmdi = m00002315 Then
                Dim tabbedmdimngr As DevExpress.XtraTabbedMdi.XtraTabbedMdiManager = New DevExpress.XtraTabbedMdi.XtraTabbedMdiManager
                tabbedmdimngr.MdiParent = Me
            End If

        Catch ex As Exception
            ' Any exception in Load is reported here, and the form stays open with whatever setup
            ' completed before it.
            iLDcommonError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Restores the tile layout saved for this login. Single quotes in the trimmed login id are
    ''' doubled so the id stays one literal inside the SQL text.
    ''' </summary>
    Private Sub loadpathnew_check()
        Try
            Dim tblpnllayout As New DataTable
            Dim strsql, strerrormessage As String

            strsql = "" : strerrormessage = ""
            strsql = strsql + m00004270 + Trim(gF_loginid).Replace("'", "''") + m00003067
            If gF_CONNECTIONCODE = m00004253 Then
                gch_strrand = Rnd()
                strsql = strsql + m00004256 + gch_strrand
                Logger.WriteLog(LogCategory.OtherInfo, m00004261 + strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, m00004260)
                Logger.WriteLog(LogCategory.OtherInfo, m00004259 + strsql)
            End If
            tblpnllayout = ExecuteUnboundSQLQuery(strsql, gF_loginid, ghl7_3, GB_VERSION(0), strerrormessage, gF_CONNECTIONCODE)
            ' With no result, no rows or a null layout column, the designer's default tile layout
            ' is kept.
            If Not tblpnllayout Is Nothing Then
                If tblpnllayout.Rows.Count > 0 Then

                    If Not IsDBNull(tblpnllayout.Rows(0)(m00004271)) Then

                        Dim fs As System.IO.FileStream
                        ' The stored bytes are written to a file first because
                        ' RestoreLayoutFromXml reads from a path. FileMode.Create overwrites any
                        ' leftover file, and the file is deleted after restoring.
                        Dim arrcheck() As Byte = tblpnllayout.Rows(0)(m00004271)
                        Dim localcheckfile As String
                        localcheckfile = gF_strfullpath + m00004272
                        fs = New System.IO.FileStream(localcheckfile, System.IO.FileMode.Create, IO.FileAccess.Write)
                        fs.Write(arrcheck, 0, arrcheck.Length)
                        fs.Close()
                        If System.IO.File.Exists(localcheckfile) = True Then

                            TileControl1.RestoreLayoutFromXml(localcheckfile)
                            System.IO.File.Delete(localcheckfile)

                        End If

                    End If
                End If
            End If
        Catch ex As Exception
            iLDcommonError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reads two admin mail settings and copies a template file. It starts autoemail on its own
    ''' thread only when both settings are non-empty and the copy exists.
    ''' </summary>
    Private Sub loadmailagent()
        Try
            Dim tabladmin As DataTable
            Dim strsql, strerrormessage As String
            strsql = "" : strerrormessage = ""

            strsql = strsql + m00004273
            If gF_CONNECTIONCODE = m00004253 Then
                gch_strrand = Rnd()
                strsql = strsql + m00004256 + gch_strrand
                Logger.WriteLog(LogCategory.OtherInfo, m00004261 + strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, m00004260)
                Logger.WriteLog(LogCategory.OtherInfo, m00004259 + strsql)
            End If
            tabladmin = ExecuteUnboundSQLQuery(strsql, gF_loginid, ghl7_3, GB_VERSION(0), strerrormessage, gF_CONNECTIONCODE)
            If Not tabladmin Is Nothing Then
                If tabladmin.Rows.Count > 0 Then

                    emaillastlogin = tabladmin.Rows(0)(m00004274).ToString.Trim
                    gF_emailadmin = tabladmin.Rows(0)(m00004275).ToString.Trim

                End If
            End If
            localmailfileopen = gF_strfullpath + m00004276
            ' File.Copy without overwrite throws when the destination already exists; the Catch
            ' then reports it and no thread starts.
            File.Copy(gF_strfullpath + m00004277, localmailfileopen)
            If System.IO.File.Exists(localmailfileopen) Then
                If emaillastlogin <> "" And gF_emailadmin <> "" Then
                    ' Running autoemail on a separate thread keeps the menu responsive while mail
                    ' is handled.
                    mThreadEmail = New System.Threading.Thread(AddressOf autoemail)
                    mThreadEmail.Start()
                End If
            End If

        Catch ex As Exception
            iLDcommonError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Ignored while parentstatus equals m00002315. Otherwise childform runs, the default frmRegion
    ''' instance becomes an MDI child, and this menu item is disabled so the form cannot be opened
    ''' twice.
    ''' </summary>
    Private Sub mnuNorbenoRegion_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuNorbenoRegion.ItemClick
        If parentstatus = m00002315 Then
            Exit Sub
        End If

        childform()
        frmRegion.MdiParent = Me
        frmRegion.Show()
        mnuNorbenoRegion.Enabled = False
    End Sub
    ''' <summary>
    ''' Same pattern as the region item, for FrmAgent.
    ''' </summary>
    Private Sub mnuagent_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuagent.ItemClick
        If parentstatus = m00002315 Then
            Exit Sub
        End If

        childform()
        FrmAgent.MdiParent = Me
        FrmAgent.Show()
        mnuagent.Enabled = False
    End Sub

    ''' <summary>
    ''' Same pattern as the region item, for frmEmployee.
    ''' </summary>
    Private Sub mnuEmployee_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuEmployee.ItemClick
        If parentstatus = m00002315 Then
            Exit Sub
        End If

        childform()
        frmEmployee.MdiParent = Me
        frmEmployee.Show()
        mnuEmployee.Enabled = False
    End Sub
End Class

Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The administration and utility screens as frmMenu opens them after an HO login,
' against the local database (db/start.sh, db/121_admin_utilities.sql). The screens send their files by FTP to
' the parameter's host (ftp://127.0.0.1:2121/), the FTP server that db/start.sh starts, which puts them into the
' database's import folder. Needs an X display.
Public Class AdminUtilitiesTests
    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase
    Private Const ImportFolder As String = "/tmp/ccm/utl_file"

    Private Shared Function Member(target As Object, name As String) As Object
        Dim t = target.GetType()
        Dim p = t.GetProperty(name, Hidden)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return t.GetField(name, Hidden).GetValue(target)
    End Function

    ''' <summary>Logs the user in (HO, or Branch through the service as frmMenu's relogin sets gLoginType) through
    ''' frmLogin's own code and opens a new frmMenu for it.</summary>
    Private Shared Function LoggedInMenu(user As String, password As String, Optional branch As Boolean = False) As WindowsApplication1.frmMenu
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            Dim shown = LoginTests.Answering(Sub()
                                                 ok = login.OnLoginLoad()
                                                 GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, If(branch, 1, 0))
                                                 ok = ok AndAlso login.OnConnect(False, user, password) AndAlso login.AfterConnectValidate()
                                             End Sub)
            Assert.True(ok, String.Join(" | ", shown))
        End Using
        Dim menu As New WindowsApplication1.frmMenu()
        LoginTests.Answering(Sub() menu.Show())
        Return menu
    End Function

    ''' <summary>Runs the action answering Yes to each question the program asks (and picking the file in a file
    ''' dialog); gives the texts it showed.</summary>
    Friend Shared Function AnsweringYes(action As Action, Optional file As String = Nothing) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               Dim open = Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso Not LoginTests.StoppingThumbnails(x)).ToList()
                               ' A file dialog that answers its Save with a message (its folder is missing) is cancelled.
                               Dim stuck = file IsNot Nothing AndAlso open.Count > 1 AndAlso open.Any(Function(x) AllControls(x).OfType(Of ComboBox)().Any())
                               For Each f In open
                                   ' Mono's message box draws its text, which it holds in msgbox_text.
                                   Dim name = AllControls(f).OfType(Of ComboBox)().FirstOrDefault()
                                   If stuck AndAlso name IsNot Nothing Then
                                       f.Close()
                                       Continue For
                                   End If
                                   If file IsNot Nothing AndAlso name IsNot Nothing Then
                                       name.Text = file
                                       ' Clicked after this tick, so that a message the window shows on the way is answered too.
                                       Dim ok = AllControls(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save")
                                       f.BeginInvoke(New MethodInvoker(AddressOf ok.PerformClick))
                                       Continue For
                                   End If
                                   Dim text = f.GetType().GetField("msgbox_text", Hidden)
                                   shown.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                                   Dim yes = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                                   If yes IsNot Nothing Then yes.PerformClick() Else f.Close()
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        Return shown
    End Function

    Private Shared Iterator Function AllControls(c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each x In AllControls(child)
                Yield x
            Next
        Next
    End Function

    ''' <summary>Clicks a menu item of frmMenu and gives the screen it opened.</summary>
    Private Shared Function Open(Of T As Form)(menu As WindowsApplication1.frmMenu, item As String) As T
        Dim shown = LoginTests.Answering(Sub() CType(Member(menu, item), DevExpress.XtraBars.BarItem).PerformClick())
        Application.DoEvents()
        Return menu.MdiChildren.OfType(Of T)().Last()
    End Function

    ''' <summary>Clicks the screen's toolbar button with this name (LDToolBar's buttons on its BarManager).</summary>
    Private Shared Sub Toolbar(screen As Form, name As String)
        Dim manager = CType(Member(screen, "brMainMenu"), DevExpress.XtraBars.BarManager)
        manager.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = name).PerformClick()
    End Sub

    ''' <summary>The files that the FTP server of the company parameters (db/start.sh, db/proftpd.conf) received into the
    ''' import folder from its making on, as its transfer log lists them.</summary>
    Friend NotInheritable Class FtpReceiver
        Implements IDisposable
        Private Const TransferLog As String = "/tmp/ccm/ftpd/xferlog"
        Private ReadOnly _from As Long = New FileInfo(TransferLog).Length

        ''' <summary>A log line: its date (5 fields), seconds, host, bytes, the file, its type, action, direction (i:
        ''' received), access mode, user, service, method, user id and status (c: complete).</summary>
        Public ReadOnly Property Received As List(Of String)
            Get
                Using log As New FileStream(TransferLog, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), reader As New StreamReader(log)
                    log.Seek(_from, SeekOrigin.Begin)
                    Return reader.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Split(" "c)).
                        Where(Function(f) f(11) = "i" AndAlso f(17) = "c").Select(Function(f) Path.GetFileName(f(8))).ToList()
                End Using
            End Get
        End Property

        ' the server runs on with the database
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    <Fact>
    Public Sub UserCreatedWithMenuRightsSeesJustTheGrantedItems()
        Using ftp As New FtpReceiver()
            Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
            Try
                ' Create User: a new user of the level Add offers (MAKER) with the SMS Setting role ticked; the role
                ' file goes through the FTP server into the import folder.
                Dim user = Open(Of WindowsApplication1.frmUser)(menu, "mnUser")
                LoginTests.Answering(Sub() Toolbar(user, "Add"))
                CType(Member(user, "ctxtUserName"), Control).Text = "NEWUSER"
                CType(Member(user, "ctxtPassword"), Control).Text = "pass@1234"
                CType(Member(user, "ctxtReEnterPassword"), Control).Text = "pass@1234"
                CType(Member(user, "ctxtuseremail"), Control).Text = "newuser@ccm.example.com"
                CType(Member(user, "chkCCMAdminRole"), DevExpress.XtraEditors.CheckEdit).Checked = False
                Dim roles = CType(Member(user, "moRolesLookUp"), DataTable)
                roles.Select("CROLECODE = 'SMSSETTING'").Single()("NSELECTED") = 1
                Dim saved = AnsweringYes(Sub() Toolbar(user, "Save"))
                Assert.Contains(saved, Function(s) s.Contains("Saved Successfully"))
                Assert.Contains("ccmroleole.csv", ftp.Received)

                ' Userwise Menu Setting: SMS Setting shown to every user (restrict N).
                Dim level = Open(Of WindowsApplication1.frmUserMenuLevel)(menu, "mnuUserMenuSetting")
                CType(Member(level, "cmdEdit"), Button).PerformClick()
                Dim tree = CType(Member(level, "tlMenuRights"), DevExpress.XtraTreeList.TreeList)
                tree.FindNodeByFieldValue("Controlname", "mnuSMSSetting").CheckState = CheckState.Checked
                saved = AnsweringYes(Sub() CType(Member(level, "cmdSave"), Button).PerformClick())
                Assert.Contains(saved, Function(s) s.Contains("Menu Rights Saved Successfully"))
                ' Leaving the first row's Restrict column offers to mark its value to all, with no error.
                CType(Member(level, "cmdEdit"), Button).PerformClick()
                Dim grid = CType(Member(level, "grvwMenuDetails"), DevExpress.XtraGrid.Views.Grid.GridView)
                grid.FocusedRowHandle = 0
                grid.FocusedColumn = grid.Columns("Restrict(Y/N)")
                Assert.Equal({"Mark this to all?"}, AnsweringYes(Sub() grid.FocusedColumn = grid.Columns("Operator")))
            Finally
                For Each f In menu.MdiChildren
                    f.Dispose()
                Next
                menu.Dispose()
            End Try

            ' The new user logs in and sees SMS Setting, and not Create User.
            Dim own = LoggedInMenu("NEWUSER", "pass@1234")
            Try
                Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Always, CType(Member(own, "mnuSMSSetting"), DevExpress.XtraBars.BarItem).Visibility)
                Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, CType(Member(own, "mnUser"), DevExpress.XtraBars.BarItem).Visibility)
            Finally
                own.Dispose()
            End Try
        End Using
    End Sub
    <Theory>
    <InlineData("mnUser", "frmUser")>
    <InlineData("mnuuserrole", "FrmUserRole")>
    <InlineData("mnuUserMenuSetting", "frmUserMenuLevel")>
    <InlineData("mnumandatory", "FrmSetMandatory")>
    <InlineData("mnuResetDisplay", "frmReset")>
    <InlineData("mnuDomainname", "FrmDomainName")>
    <InlineData("mnuDishonorExport", "frmDishonorEntry")>
    <InlineData("mnucdslpledgeemaster", "frmPledgePreference")>
    <InlineData("mnunsdlpledgeemaster", "frmPledgePreference")>
    <InlineData("mnuforminventory", "frmFormInventory")>
    <InlineData("mnuSMSSetting", "frmSMSSetting")>
    <InlineData("mnuSendSMS", "frmSendSMS")>
    <InlineData("mnuAutoSMSsetting", "frmAutosmsmailsetting")>
    <InlineData("mnuhelpupdates", "frmreleasenote")>
    <InlineData("mnucheckupdates", "frmCheckUpdates")>
    <InlineData("mnuSetDummyFields", "frmSSLDummydisable")>
    Public Sub MenuItemOpensItsScreen(item As String, screen As String)
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            LoginTests.Answering(Sub() CType(Member(menu, item), DevExpress.XtraBars.BarItem).PerformClick())
            Application.DoEvents()
            Dim opened = menu.MdiChildren.Where(Function(f) f.GetType().Name = screen).ToList()
            Assert.Equal(1, opened.Count)
            Assert.True(opened(0).Visible)
            Assert.False(CType(Member(menu, item), DevExpress.XtraBars.BarItem).Enabled AndAlso item <> "mnuhelpupdates" AndAlso item <> "mnuResetDisplay")
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CompanyInformationShowsTheSignedInCompanyAndGivesBackItsMenuItemsOnClosing()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            CType(Member(menu, "mnCompany"), DevExpress.XtraBars.BarItem).PerformClick()
            Application.DoEvents()
            Dim screen = menu.MdiChildren.OfType(Of WindowsApplication1.frmCompany)().Single()
            Assert.Equal("LOCAL TEST COMPANY", screen.Controls.Find("txt0", True)(0).Text)
            Assert.Equal("0010", screen.Controls.Find("txt15", True)(0).Text)
            Assert.False(CType(Member(menu, "mnumandatory"), DevExpress.XtraBars.BarItem).Enabled)
            screen.Close()
            Assert.True(CType(Member(menu, "mnumandatory"), DevExpress.XtraBars.BarItem).Enabled AndAlso CType(Member(menu, "mnCompany"), DevExpress.XtraBars.BarItem).Enabled)
        Finally
            menu.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CompanyParameterShowsTheParametersOfTheDatabaseAndClosesWhenConfirmed()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            ' Its load's sub-broker look-up no longer stops on a member of the editor ("... not found").
            Dim opened = LoginTests.Answering(Sub() CType(Member(menu, "mnucompparameter"), DevExpress.XtraBars.BarItem).PerformClick())
            Assert.DoesNotContain(opened, Function(t) t.Contains("AllowDropDownWhenReadOnly"))
            Dim screen = menu.MdiChildren.OfType(Of WindowsApplication1.frmParameter)().Last()
            Assert.Equal("2026", screen.Controls.Find("ntxtFromYear", True)(0).Text)
            Assert.Equal("2027", screen.Controls.Find("ntxtToYear", True)(0).Text)
            Assert.Equal("ftp://127.0.0.1/", screen.Controls.Find("ctxthostname", True)(0).Text)
            Assert.Equal("2121", screen.Controls.Find("ntxtportnumber", True)(0).Text)
            Assert.False(CType(Member(menu, "mnucompparameter"), DevExpress.XtraBars.BarItem).Enabled)
            Assert.Equal({"Are you sure you want to Cancel?"}, AnsweringYes(Sub() CType(screen.Controls.Find("cmdExit", True)(0), DevExpress.XtraEditors.SimpleButton).PerformClick()))
            Assert.True(screen.IsDisposed)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub

    ''' <summary>Company Parameter's Edit, then Save: a feature switched on without its value is refused with the screen's
    ''' message; a changed parameter goes to the database (its files by FTP, its values by the server command) and
    ''' shows again when the screen opens anew; after an HO login and after a Branch login, whose calls go through the
    ''' service's host.</summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub CompanyParameterIsEditedSavedAndShownAgain(branch As Boolean)
        Dim host As Process = If(branch, BranchLoginTests.StartedHost(), Nothing)
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345", branch)
        Try
            Using New FtpReceiver()
                Dim screen = Open(Of WindowsApplication1.frmParameter)(menu, "mnucompparameter")
                Dim button = Function(name As String) CType(screen.Controls.Find(name, True)(0), DevExpress.XtraEditors.SimpleButton)
                LoginTests.Answering(Sub() button("cmdEdit").PerformClick())
                Assert.True(button("cmdSave").Enabled)
                Dim autoSms = CType(screen.Controls.Find("chkautosms", True)(0), DevExpress.XtraEditors.CheckEdit)
                autoSms.Checked = True
                Assert.Equal({"Kindly provide the value for Service URL."}, AnsweringYes(Sub() button("cmdSave").PerformClick()))
                autoSms.Checked = False
                screen.Controls.Find("ctxtmarginalacprefixsuffix", True)(0).Text = "TST"
                ' The PAN restriction's choices are hidden strings: the user types it.
                screen.Controls.Find("cmbPANRestrict", True)(0).Text = "None"
                Dim shown = AnsweringYes(Sub() button("cmdSave").PerformClick())
                Assert.Contains("Parameter details saved successfully", shown)
                Assert.False(button("cmdSave").Enabled)
                AnsweringYes(Sub() button("cmdExit").PerformClick())
                CType(Member(menu, "mnucompparameter"), DevExpress.XtraBars.BarItem).Enabled = True
                screen = Open(Of WindowsApplication1.frmParameter)(menu, "mnucompparameter")
                Assert.Equal("TST", screen.Controls.Find("ctxtmarginalacprefixsuffix", True)(0).Text)
                Assert.Equal("2121", screen.Controls.Find("ntxtportnumber", True)(0).Text)
            End Using
        Finally
            GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
            If host IsNot Nothing AndAlso Not host.HasExited Then host.Kill() : host.WaitForExit()
        End Try
    End Sub

    ''' <summary>The e-mail domain screen adds, finds by Browse, exports, refuses again and deletes a domain, after an HO login and after a Branch
    ''' login, whose data calls go through the service's host.</summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub DomainNameIsAddedFoundAgainExportedAndDeleted(branch As Boolean)
        Dim host As Process = If(branch, BranchLoginTests.StartedHost(), Nothing)
        Dim menu As WindowsApplication1.frmMenu = Nothing
        Try
            menu = LoggedInMenu("CCMADMIN", "Ccm12345", branch)
            Dim domain = Open(Of WindowsApplication1.FrmDomainName)(menu, "mnuDomainname")
            Dim box = CType(Member(domain, "ctxtDomainname"), Control)
            LoginTests.Answering(Sub() Toolbar(domain, "Add"))
            box.Text = "new.example.com"
            Assert.Contains("Records Inserted Successfully", AnsweringYes(Sub() Toolbar(domain, "Save")))
            ' Browse shows another domain, then finds the new one again; Excel lists it.
            For Each name In {"mail.example.org", "new.example.com"}
                OtherMastersTests.Doing(Sub() Toolbar(domain, "Browse"), pick:=name)
                Assert.Equal(name, box.Text)
            Next
            ' Its sheet of one column takes its title with no error before it.
            Dim exported = OtherMastersTests.Doing(Sub() Toolbar(domain, "Excel"))
            Assert.Contains("new.example.com", exported)
            Assert.DoesNotContain(exported, Function(t) t.Contains("Index was outside"))
            ' The same name again is refused.
            LoginTests.Answering(Sub() Toolbar(domain, "Add"))
            box.Text = "new.example.com"
            Assert.Contains("Domain Name is already exist ", AnsweringYes(Sub() Toolbar(domain, "Save")))
            box.Text = "new.example.com"
            Assert.Contains("Records deleted Successfully", AnsweringYes(Sub() Toolbar(domain, "Delete")))
        Finally
            GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
            If menu IsNot Nothing Then
                For Each f In menu.MdiChildren
                    f.Dispose()
                Next
                menu.Dispose()
            End If
            If host IsNot Nothing AndAlso Not host.HasExited Then host.Kill() : host.WaitForExit()
        End Try
    End Sub

    ''' <summary>Create User adds a user, finds it again by Browse, changes its e-mail (Edit, Save), lists it in Excel and
    ''' deletes it.</summary>
    <Fact>
    Public Sub UserIsAddedFoundModifiedExportedAndDeleted()
        Using ftp As New FtpReceiver()
            Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
            Try
                Dim user = Open(Of WindowsApplication1.frmUser)(menu, "mnUser")
                Dim email = CType(Member(user, "ctxtuseremail"), Control)
                LoginTests.Answering(Sub() Toolbar(user, "Add"))
                CType(Member(user, "ctxtUserName"), Control).Text = "EDITUSR"
                CType(Member(user, "ctxtPassword"), Control).Text = "Pass1234"
                CType(Member(user, "ctxtReEnterPassword"), Control).Text = "Pass1234"
                email.Text = "editusr@ccm.example.com"
                Assert.Contains("User EDITUSR Saved Successfully", AnsweringYes(Sub() Toolbar(user, "Save")))
                ' Opened anew, the screen finds the user by Browse.
                user.Dispose()
                CType(Member(menu, "mnUser"), DevExpress.XtraBars.BarItem).Enabled = True
                user = Open(Of WindowsApplication1.frmUser)(menu, "mnUser")
                email = CType(Member(user, "ctxtuseremail"), Control)
                Assert.NotEqual("editusr@ccm.example.com", email.Text)
                OtherMastersTests.Doing(Sub() Toolbar(user, "Browse"), pick:="EDITUSR")
                Assert.Equal("editusr@ccm.example.com", email.Text)
                LoginTests.Answering(Sub() Toolbar(user, "Edit"))
                email.Text = "editusr@ccm.example.org"
                Assert.Contains("User EDITUSR Saved Successfully", AnsweringYes(Sub() Toolbar(user, "Save")))
                Assert.Equal("editusr@ccm.example.org", email.Text)
                Assert.Contains("editusr@ccm.example.org", OtherMastersTests.Doing(Sub() Toolbar(user, "Excel")))
                Assert.Equal({"Do You Want To Delete User EDITUSR", "User EDITUSR Deleted Successfully"}, AnsweringYes(Sub() Toolbar(user, "Delete")))
                Assert.DoesNotContain("EDITUSR", CType(Member(user, "moDataTable"), DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
            Finally
                For Each f In menu.MdiChildren
                    f.Dispose()
                Next
                menu.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub UserWithoutANameOrWithUnmatchedPasswordsIsRefusedWithTheScreensMessage()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Dim user = Open(Of WindowsApplication1.frmUser)(menu, "mnUser")
            LoginTests.Answering(Sub() Toolbar(user, "Add"))
            CType(Member(user, "ctxtUserName"), Control).Text = ""
            Assert.Equal({"User Name cannot be Empty "}, AnsweringYes(Sub() Toolbar(user, "Save")))
            ' A new user's password typed twice differently is refused too.
            CType(Member(user, "ctxtUserName"), Control).Text = "PASSUSR"
            CType(Member(user, "ctxtPassword"), Control).Text = "Pass1234"
            CType(Member(user, "ctxtReEnterPassword"), Control).Text = "Pass4321"
            Assert.Equal({"Password & Re-Enter Password does not Match "}, AnsweringYes(Sub() Toolbar(user, "Save")))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub
    ''' <summary>A new user's empty name, left by a click in the password box, is told once: the password, which the focus
    ''' only passes through, is not checked ("Minimum Length of Password Should be 8"), and the name box keeps the focus.</summary>
    <Fact>
    Public Sub EmptyUserNameLeftByAClickInThePasswordIsToldOnce()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Dim user = Open(Of WindowsApplication1.frmUser)(menu, "mnUser")
            LoginTests.Answering(Sub() Toolbar(user, "Add"))
            Dim name = CType(Member(user, "ctxtUserName"), DevExpress.XtraEditors.TextEdit)
            LoginTests.Answering(Sub() name.Focus())
            Dim password = CType(Member(user, "ctxtPassword"), DevExpress.XtraEditors.TextEdit).MaskBox
            Assert.Equal({"User Name Cannot be Blank"}, OtherMastersTests.Doing(Sub() OtherMastersTests.ClickIn(password), DialogResult.OK))
            Assert.True(name.ContainsFocus)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub
    ''' <summary>A refused password left by a click in the re-enter box is told once: that box, which the focus only passes
    ''' through, raises no "Re-Enter Password does not Match", and the password stays in its box with the focus.</summary>
    <Fact>
    Public Sub RefusedPasswordLeftByAClickInTheReEnterBoxIsToldOnce()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Dim user = Open(Of WindowsApplication1.frmUser)(menu, "mnUser")
            LoginTests.Answering(Sub() Toolbar(user, "Add"))
            CType(Member(user, "ctxtUserName"), Control).Text = "TESTUSER"
            Dim password = CType(Member(user, "ctxtPassword"), DevExpress.XtraEditors.TextEdit)
            LoginTests.Answering(Sub() password.Focus())
            password.Text = "Pass1234"
            Dim again = CType(Member(user, "ctxtReEnterPassword"), DevExpress.XtraEditors.TextEdit).MaskBox
            Assert.Equal({"Password Can't Contain Alphabet And is digit Only"}, OtherMastersTests.Doing(Sub() OtherMastersTests.ClickIn(again), DialogResult.OK))
            Assert.True(password.ContainsFocus)
            Assert.Equal("Pass1234", password.Text)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub RoleGivenInUserwiseRolesIsFoundAgainByBrowseAsGranted()
        Using ftp As New FtpReceiver()
            Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
            Try
                Dim role = Open(Of WindowsApplication1.FrmUserRole)(menu, "mnuuserrole")
                Dim pick = CType(Member(role, "leUserRole"), DevExpress.XtraEditors.LookUpEdit)
                pick.EditValue = "SENDSMS"
                Dim granted = Function() CInt(CType(Member(role, "mouserrole"), DataTable).Select("coperator = 'CCMADMIN'").Single()("NSELECTED"))
                Assert.Equal(0, granted())
                LoginTests.Answering(Sub() Toolbar(role, "Edit"))
                CType(Member(role, "mouserrole"), DataTable).Select("coperator = 'CCMADMIN'").Single()("NSELECTED") = 1
                Assert.Contains("Roles Saved Successfully", AnsweringYes(Sub() Toolbar(role, "Save")))
                Assert.Contains("UserRole.csv", ftp.Received)
                ' Another role shown, Browse finds this one again, granted.
                Dim description = pick.Text
                pick.EditValue = "FTPTRANSFER"
                OtherMastersTests.Doing(Sub() Toolbar(role, "Browse"), pick:=description)
                Assert.Equal(description, pick.Text)
                Assert.Equal(1, granted())
            Finally
                For Each f In menu.MdiChildren
                    f.Dispose()
                Next
                menu.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub WatermarkIsSavedAndShownAgainWhenTheScreenOpens()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Dim screen = Open(Of WindowsApplication1.frmwatermark)(menu, "mnuwatermark")
            Dim preview = CType(Member(screen, "PrintControl1"), DevExpress.XtraPrinting.Control.PrintControl)
            ' The text the preview bar's Watermark button asks for.
            preview.PrintingSystem.Watermark.Text = "TEST DRAFT"
            ' Its preview bar runs past the window's edge: the user clicks Save Watermark in the row it wraps into.
            Dim save = AllControls(screen).OfType(Of ToolStrip)().SelectMany(Function(t) t.Items.Cast(Of ToolStripItem)()).Single(Function(i) i.Text = "Save Watermark")
            Assert.Equal(ToolStripItemPlacement.Main, save.Placement)
            Assert.Contains("Update Watermark image Successfully", AnsweringYes(Sub() save.PerformClick()))
            screen.Dispose()
            CType(Member(menu, "mnuwatermark"), DevExpress.XtraBars.BarItem).Enabled = True
            screen = Open(Of WindowsApplication1.frmwatermark)(menu, "mnuwatermark")
            preview = CType(Member(screen, "PrintControl1"), DevExpress.XtraPrinting.Control.PrintControl)
            Assert.Equal("TEST DRAFT", preview.PrintingSystem.Watermark.Text)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub

    ''' <summary>Set Menu Level asks for the operator, then sends its rights file; the rights rows its tree is built of come
    ''' from no request in any file (README), so the file holds none.</summary>
    <Fact>
    Public Sub SetMenuLevelAsksForTheOperatorThenSendsItsRightsFile()
        Using ftp As New FtpReceiver()
            Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
            Try
                Dim screen = Open(Of WindowsApplication1.frmMenuSec)(menu, "mnusetmenulevel")
                Dim refresh = CType(Member(screen, "cmdRefresh"), Button)
                Assert.Equal({"Please Select Operator..."}, AnsweringYes(Sub() refresh.PerformClick()))
                CType(Member(screen, "ctxtOperator"), Control).Text = "CCMADMIN"
                CType(Member(screen, "ctxtUser"), Control).Text = "CCMADMIN"
                AnsweringYes(Sub() refresh.PerformClick())
                Assert.Contains("Menu Rights Saved Successfully", AnsweringYes(Sub() CType(Member(screen, "cmdSave"), Button).PerformClick()))
                Assert.Contains(ftp.Received, Function(f) f.StartsWith("rights"))
            Finally
                For Each f In menu.MdiChildren
                    f.Dispose()
                Next
                menu.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DisplaySettingOpensAndClosesWhenConfirmed()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Dim screen = Open(Of WindowsApplication1.frmDisplaySetting)(menu, "DisplayInfo")
            Assert.Equal({"Are you sure you want to close?"}, AnsweringYes(Sub() Toolbar(screen, "btnClose")))
            Assert.False(screen.Visible)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DailyEmailDetailsSaysWhenNoStaffIsRegisteredAndNoEmailIsSetUp()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Dim shown As New List(Of String)
            Dim screen = CType(Nothing, WindowsApplication1.FrmEmailSending)
            shown = AnsweringYes(Sub() screen = Open(Of WindowsApplication1.FrmEmailSending)(menu, "mnuDailyEmailDetails"))
            Assert.True(screen.Visible, String.Join(" | ", shown))
            Assert.Contains(shown, Function(s) s.StartsWith("No Staff Registered in "))
            ' Email asks for the e-mail settings of the report chosen (a request of the hidden string table): none.
            Dim mailed = AnsweringYes(Sub() CType(Member(screen, "btnEmail"), DevExpress.XtraEditors.SimpleButton).PerformClick())
            Assert.StartsWith("Email Configuration Setup Pending in ", mailed.Single())
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub UpdateLicenseRefusesAFileThatIsNoLicence()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Dim file = Path.Combine(Path.GetTempPath(), "NotALicence.Lic")
        IO.File.WriteAllText(file, "made up")
        Try
            Dim shown = AnsweringYes(Sub() CType(Member(menu, "mnuUpdateLicense"), DevExpress.XtraBars.BarItem).PerformClick(), file)
            Assert.Equal({"Do you want to Import License File", "Invalid License File"}, shown)
        Finally
            menu.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub MyExcelOpensTheSpreadsheetAndCrossVerifyTakesItsRole()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Assert.Equal({"My Excel"}, AnsweringYes(Sub() CType(Member(menu, "mnuMyExcel"), DevExpress.XtraBars.BarItem).PerformClick()))
            Dim verify = CType(Member(menu, "mnuclcrossverify"), DevExpress.XtraBars.BarItem)
            LoginTests.Answering(Sub() verify.PerformClick())
            Assert.False(verify.Enabled)
        Finally
            menu.Dispose()
        End Try
    End Sub

    ''' <summary>Application Errors lists the errors not yet e-mailed and e-mails them (the Outlook stand-in puts the
    ''' mail into the program's Outbox) to the recipient an earlier send stored, then marks them e-mailed.</summary>
    <Fact>
    Public Sub ErrorLogListsTheErrorsNotYetMailedAndMailsThem()
        Dim execute = Sub(sql As String) GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_Execute", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Nothing, {sql})
        Dim outbox = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Outbox")
        If Directory.Exists(outbox) Then Directory.Delete(outbox, True)
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            execute("DELETE FROM tblerrors")
            execute("INSERT INTO tblerrors (cemailid, cemailtext) VALUES ('support@ccm.example.com', 'Errors of today')")
            execute("INSERT INTO tblccmerrors (dtrandate, coption, cerrormessage, cloginuser, cisemailed) VALUES (now(), 'Error log', 'Error one', 'CCMADMIN', 'N')")
            Dim screen = Open(Of WindowsApplication1.frmErrorLog)(menu, "mnuErrorLog")
            Dim listed = Function() CType(CType(Member(screen, "grConErrorLog"), DevExpress.XtraGrid.GridControl).DataSource, DataView)
            Assert.Contains("Error one", listed().Table.Rows.Cast(Of DataRow).Select(Function(r) r("Description").ToString()))
            Assert.Equal("support@ccm.example.com", CType(Member(screen, "ctxtRecepient"), Control).Text)
            ' The send runs on a thread that hands it to the window: the test waits for its answer, at most a minute.
            Dim send = Sub()
                           CType(Member(screen, "cmdemail"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                           Dim until = Now.AddMinutes(1)
                           Do While screen.mThreadEmail IsNot Nothing AndAlso Now < until
                               Application.DoEvents()
                               Threading.Thread.Sleep(50)
                           Loop
                       End Sub
            Assert.Equal({"Confirm To Send Email", "Emails Sent Successfully "}, AnsweringYes(send))
            Dim mail = File.ReadAllText(Directory.GetFiles(outbox, "*.eml").Single())
            Assert.Contains("support@ccm.example.com", mail)
            Assert.Contains("ZENSATRO - Error Report", mail)
            ' Sent errors are listed no more.
            LoginTests.Answering(Sub() CType(Member(screen, "CmdRefresh"), DevExpress.XtraEditors.SimpleButton).PerformClick())
            Assert.True(listed() Is Nothing OrElse Not listed().Table.Rows.Cast(Of DataRow).Any(Function(r) r("Description").ToString() = "Error one"))
            ' A recipient typed in the box is the one the next mail goes to.
            execute("INSERT INTO tblccmerrors (dtrandate, coption, cerrormessage, cloginuser, cisemailed) VALUES (now(), 'Error log', 'Error two', 'CCMADMIN', 'N')")
            LoginTests.Answering(Sub() CType(Member(screen, "CmdRefresh"), DevExpress.XtraEditors.SimpleButton).PerformClick())
            CType(Member(screen, "ctxtRecepient"), Control).Text = "ops@ccm.example.com"
            Assert.Equal({"Confirm To Send Email", "Emails Sent Successfully "}, AnsweringYes(send))
            Assert.Contains("ops@ccm.example.com", Directory.GetFiles(outbox, "*.eml").Select(Function(f) File.ReadAllText(f)).Single(Function(m) m <> mail))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ExitIsRefusedWhileAScreenIsOpen()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Dim screen = Open(Of WindowsApplication1.FrmDomainName)(menu, "mnuDomainname")
            Dim quit = CType(Member(menu, "menuexitt"), DevExpress.XtraBars.BarItem)
            Assert.Equal({"Do You Want To Exit", "Cannot Quit the Application, Form " & screen.Text & " is open. "}, AnsweringYes(Sub() quit.PerformClick()))
            Assert.True(menu.Visible)
        Finally
            menu.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ReloginAsksForTheUserThenLogsInAgain()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Dim relogin = Open(Of WindowsApplication1.frmRelogin)(menu, "mnuRelogin")
            Dim connect = CType(Member(relogin, "cmdConnect"), Control)
            Assert.Equal({"Please Enter the user name"}, AnsweringYes(Sub() CType(connect, Object).PerformClick()))
            CType(Member(relogin, "ctxtUser"), Control).Text = "CCMADMIN"
            CType(Member(relogin, "ctxtPassword"), Control).Text = "Ccm12345"
            ' The login goes through frmLogin's own connect; it shows nothing when the user and password are right.
            Assert.Empty(AnsweringYes(Sub() CType(connect, Object).PerformClick()))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub

    ''' <summary>Relogin's New starts a second session with the user, the password, the login type and the firm as
    ''' four arguments, a password with a space in it as one (the program it starts is a script here that keeps them).</summary>
    <Fact>
    Public Sub ReloginNewPassesAPasswordWithASpaceAsOneArgument()
        Dim program = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule")
        Dim applPath = program.GetField("gcApplPath")
        Dim oldPath = applPath.GetValue(Nothing)
        Dim folder = Path.Combine(Path.GetTempPath(), "relogin-new")
        Directory.CreateDirectory(folder)
        Dim kept = Path.Combine(folder, "args.txt")
        File.Delete(kept)
        File.WriteAllText(Path.Combine(folder, "zensatro.exe"), "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" > '" & kept & ".part' && mv '" & kept & ".part' '" & kept & "'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & Path.Combine(folder, "zensatro.exe")).WaitForExit()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            applPath.SetValue(Nothing, folder)
            Dim relogin = Open(Of WindowsApplication1.frmRelogin)(menu, "mnuRelogin")
            CType(Member(relogin, "ctxtUser"), Control).Text = "CCMADMIN"
            CType(Member(relogin, "ctxtPassword"), Control).Text = "Ccm 12345"
            Assert.Empty(AnsweringYes(Sub() CType(Member(relogin, "cmdNew"), Object).PerformClick()))
            Dim waited = Diagnostics.Stopwatch.StartNew()
            While Not File.Exists(kept) AndAlso waited.Elapsed.TotalSeconds < 20
                Threading.Thread.Sleep(100)
            End While
            Dim loginType = CInt(program.GetField("gLoginType").GetValue(Nothing)).ToString()
            Dim firm = If(CStr(program.GetField("gcFirm").GetValue(Nothing)), "")
            Assert.Equal({"CCMADMIN", "Ccm 12345", loginType, firm}, File.ReadAllLines(kept))
        Finally
            applPath.SetValue(Nothing, oldPath)
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub ReleaseNotesListAndExportTheNotesOfTheVersionsAsked()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            ' Its load fills the version boxes with the running version without an error.
            Assert.Empty(LoginTests.Answering(Sub() CType(Member(menu, "mnuhelpupdates"), DevExpress.XtraBars.BarItem).PerformClick()))
            Dim notes = menu.MdiChildren.OfType(Of WindowsApplication1.frmreleasenote)().Last()
            Assert.NotEqual("", CType(Member(notes, "ctxtversionnoFrom"), Control).Text)
            CType(Member(notes, "ctxtversionnoFrom"), Control).Text = "1001"
            CType(Member(notes, "ctxtversionnoTo"), Control).Text = "1002"
            LoginTests.Answering(Sub() Toolbar(notes, "Refresh"))
            Dim rows = CType(CType(Member(notes, "grConUpdates"), DevExpress.XtraGrid.GridControl).DataSource, DataTable)
            Assert.Equal({"Edit Watermark", "Create User"}, rows.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Option"))))
            Assert.Contains("Edit Watermark", OtherMastersTests.Doing(Sub() Toolbar(notes, "Excel")))
            CType(Member(notes, "ctxtversionnoTo"), Control).Text = ""
            LoginTests.Answering(Sub() Toolbar(notes, "Refresh"))
            rows = CType(CType(Member(notes, "grConUpdates"), DevExpress.XtraGrid.GridControl).DataSource, DataTable)
            Assert.Equal({"Create User"}, rows.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Option"))))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub

    ''' <summary>The CDSL and the NSDL item (their DPs' company rows over their links) add, list, export, refuse again, modify, find and delete.</summary>
    <Theory>
    <InlineData("mnucdslpledgeemaster")>
    <InlineData("mnunsdlpledgeemaster")>
    Public Sub PledgeePreferenceIsAddedListedExportedRefusedAgainModifiedFoundAndDeleted(item As String)
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Dim screen = Open(Of WindowsApplication1.frmPledgePreference)(menu, item)
            Dim fill = Sub()
                           LoginTests.Answering(Sub() Toolbar(screen, "Add"))
                           Dim firm = CType(Member(screen, "ccboFirmnumber"), DevExpress.XtraEditors.CheckedComboBoxEdit)
                           ' Shown again for the next account after a save's refresh hid it.
                           Assert.True(firm.Visible)
                           firm.Properties.Items.Cast(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem)().Single(Function(i) CStr(i.Value) = "1").Checked = True
                           firm.RefreshEditValue()
                           CType(Member(screen, "ctxtBOID"), Control).Text = "1234567800000001"
                           CType(Member(screen, "ctxtBOName"), Control).Text = "NEW PLEDGEE"
                           CType(Member(screen, "ntxtPreference"), Control).Text = "1"
                       End Sub
            fill()
            ' Firm 2, which has no DP, refuses the account, and firm 1 keeps none of it either (its save then is no repeat).
            Dim firms = CType(Member(screen, "ccboFirmnumber"), DevExpress.XtraEditors.CheckedComboBoxEdit)
            firms.Properties.Items.Cast(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem)().Single(Function(i) CStr(i.Value) = "2").Checked = True
            firms.RefreshEditValue()
            Assert.Contains("Firm 2 does not exist", AnsweringYes(Sub() Toolbar(screen, "Save")))
            firms.Properties.Items.Cast(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem)().Single(Function(i) CStr(i.Value) = "2").Checked = False
            firms.RefreshEditValue()
            Assert.Contains("Record Saved Successfully", AnsweringYes(Sub() Toolbar(screen, "Save")))
            Dim listed = CType(CType(Member(screen, "grconPledgeDetails"), DevExpress.XtraGrid.GridControl).DataSource, DataTable)
            Assert.Equal("NEW PLEDGEE", listed.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("BO ID")) = "1234567800000001")("BO Name"))
            Assert.Contains("NEW PLEDGEE", OtherMastersTests.Doing(Sub() Toolbar(screen, "Excel")))
            fill()
            Assert.Contains("BO ID 1234567800000001 already exists", AnsweringYes(Sub() Toolbar(screen, "Save")))
            ' Save again, its question closed unanswered (Cancel), gives up the add and shows the saved account.
            LoginTests.Answering(Sub() Toolbar(screen, "Save"))
            ' Edit changes its preference; Browse finds it with the new one.
            Dim preference = CType(Member(screen, "ntxtPreference"), Control)
            LoginTests.Answering(Sub() Toolbar(screen, "Edit"))
            preference.Text = "2"
            Assert.Contains("Record Saved Successfully", AnsweringYes(Sub() Toolbar(screen, "Save")))
            preference.Text = ""
            listed = CType(CType(Member(screen, "grconPledgeDetails"), DevExpress.XtraGrid.GridControl).DataSource, DataTable)
            OtherMastersTests.Doing(Sub() Toolbar(screen, "Browse"), pick:=CStr(listed.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("BO ID")) = "1234567800000001")("DP ID")))
            Assert.Equal({"1234567800000001", "2"}, {CType(Member(screen, "ctxtBOID"), Control).Text, preference.Text})
            Assert.Contains("Record Deleted Successfully", AnsweringYes(Sub() Toolbar(screen, "Delete")))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SmsProviderIsAddedListedFoundChangedAndDeleted()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Dim screen = Open(Of WindowsApplication1.frmSMSSetting)(menu, "mnuSMSSetting")
            Dim link = CType(Member(screen, "ctxtProviderLink"), Control)
            Dim listed = Function() CType(CType(Member(screen, "gcSMSProvider"), DevExpress.XtraGrid.GridControl).DataSource, DataView).Table
            For Each provider In {"http://127.0.0.1/sms1", "http://127.0.0.1/sms2"}
                LoginTests.Answering(Sub() Toolbar(screen, "Add"))
                link.Text = provider
                CType(Member(screen, "ctxtUserCaption"), Control).Text = "user"
                Assert.Contains("Record Saved Successfully", AnsweringYes(Sub() Toolbar(screen, "Save")))
            Next
            Assert.Equal({"http://127.0.0.1/sms1", "http://127.0.0.1/sms2"}, listed().Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ProviderLink"))).ToArray())
            ' Browse shows the first, then the second again.
            For Each row In listed().Rows.Cast(Of DataRow).ToList()
                OtherMastersTests.Doing(Sub() Toolbar(screen, "Browse"), pick:=CStr(row("Provider ID")))
                Assert.Equal(row("ProviderLink"), link.Text)
            Next
            ' The second, shown after its save, is changed, then deleted.
            LoginTests.Answering(Sub() Toolbar(screen, "Edit"))
            link.Text = "http://127.0.0.1/sms3"
            Assert.Contains("Record Saved Successfully", AnsweringYes(Sub() Toolbar(screen, "Save")))
            Assert.Equal("http://127.0.0.1/sms3", listed().Rows(1)("ProviderLink"))
            Assert.Contains("Record Deleted Successfully", AnsweringYes(Sub() Toolbar(screen, "Delete")))
            Assert.Equal(1, listed().Rows.Count)
            ' The last one, found with Browse and deleted, leaves the list empty.
            OtherMastersTests.Doing(Sub() Toolbar(screen, "Browse"), pick:=CStr(listed().Rows(0)("Provider ID")))
            Assert.Contains("Record Deleted Successfully", AnsweringYes(Sub() Toolbar(screen, "Delete")))
            Assert.Equal(0, listed().Rows.Count)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AutoSmsSettingAsksForTheMessageOfATypeSentThenSavesAndExportsIt()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Dim screen = Open(Of WindowsApplication1.frmAutosmsmailsetting)(menu, "mnuAutoSMSsetting")
            Dim types = Function() CType(CType(Member(screen, "grConSMSsetting"), DevExpress.XtraGrid.GridControl).DataSource, DataTable)
            LoginTests.Answering(Sub() Toolbar(screen, "Refresh"))
            types().Rows(0)("CSENDSMS") = "Y"
            Assert.Contains("Please Specify Message Body", AnsweringYes(Sub() Toolbar(screen, "Save")))
            types().Rows(0)("CSMSMESSAGE") = "Welcome <CLIENTNAME>"
            Assert.Contains("Setting Updated Successfully", AnsweringYes(Sub() Toolbar(screen, "Save")))
            LoginTests.Answering(Sub() Toolbar(screen, "Refresh"))
            Dim saved = types().Select("nsmstype = 1").Single()
            Assert.Equal({"Y", "Welcome <CLIENTNAME>"}, {saved("CSENDSMS"), saved("CSMSMESSAGE")})
            Assert.Contains("Welcome <CLIENTNAME>", OtherMastersTests.Doing(Sub() Toolbar(screen, "Excel")))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub FormInventoryTakesInABatchChangesFindsAndExportsItRefusesItAgainAndDeletesIt()
        Using ftp As New FtpReceiver()
            Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
            Try
                Dim screen = Open(Of WindowsApplication1.frmFormInventory)(menu, "mnuforminventory")
                Dim forms = Function() CType(CType(Member(screen, "grconinventory"), DevExpress.XtraGrid.GridControl).DataSource, DataView).Table
                Dim fill = Sub()
                               LoginTests.Answering(Sub() Toolbar(screen, "Add"))
                               CType(Member(screen, "leactype"), DevExpress.XtraEditors.LookUpEdit).EditValue = 1
                               CType(Member(screen, "ctxtinvinwseries"), Control).Text = "CS"
                               CType(Member(screen, "ntxtinvinwformfrom"), Control).Text = "A101"
                               Dim last = CType(Member(screen, "ntxtinvinwformto"), Control)
                               last.Text = "A103"
                               ' Leaving the last form number lists the forms from the first to the last.
                               LoginTests.Answering(Sub() screen.GetType().GetMethod("ntxtinvinwformto_Validating", Hidden).Invoke(screen, {last, New System.ComponentModel.CancelEventArgs()}))
                           End Sub
                fill()
                Assert.Contains("Record Saved Successfully", AnsweringYes(Sub() Toolbar(screen, "Save")))
                Assert.Contains("INWARD.csv", ftp.Received)
                Assert.Equal({"A101", "A102", "A103"}, forms().Rows.Cast(Of DataRow).Select(Function(r) CStr(r("FORMNO"))).ToArray())
                ' Edit: A102 ticked Destroy, with a remark; Browse finds the batch so changed; Excel lists the batches.
                Dim serial = CStr(forms().Rows(0)("NSERIALNO"))
                LoginTests.Answering(Sub() Toolbar(screen, "Edit"))
                Dim torn = forms().Select("FORMNO = 'A102'").Single()
                torn("DEL") = 1
                torn("CREMARKS") = "Torn up"
                Assert.Contains("Record Saved Successfully", AnsweringYes(Sub() Toolbar(screen, "Save")))
                OtherMastersTests.Doing(Sub() Toolbar(screen, "Browse"), pick:=serial)
                torn = forms().Select("FORMNO = 'A102'").Single()
                Assert.Equal({"DESTROYED", "Torn up"}, {CStr(torn("CSTATUS")), CStr(torn("CREMARKS"))})
                Assert.Contains(serial, OtherMastersTests.Doing(Sub() Toolbar(screen, "Excel")))
                fill()
                Assert.Contains("Form A101 already exists", AnsweringYes(Sub() Toolbar(screen, "Save")))
                ' Save again, its question closed unanswered (Cancel), gives up the add and shows the saved batch.
                LoginTests.Answering(Sub() Toolbar(screen, "Save"))
                AnsweringYes(Sub() Toolbar(screen, "Delete"))
                ' The batch shown again after the delete has no forms.
                Assert.DoesNotContain("A101", forms().Rows.Cast(Of DataRow).Select(Function(r) r("FORMNO").ToString()))
            Finally
                For Each f In menu.MdiChildren
                    f.Dispose()
                Next
                menu.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub MandatoryFieldsAreSetThenListedAndResetByResetMandatory()
        Using ftp As New FtpReceiver()
            Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
            Try
                Dim fields = Function(screen As Form, grid As String) CType(Member(screen, grid), DataTable)
                Dim link = Sub(screen As Form, name As String) CType(Member(screen, name), DevExpress.XtraEditors.HyperLinkEdit).ShowBrowser()
                ' The user ticks a field's Mandatory box in each list, as shown under its caption.
                Dim tick = Sub(screen As Form, view As String) OtherMastersTests.OnCell(CType(Member(screen, view), DevExpress.XtraGrid.Views.Grid.GridView), 0, "NMANDATORY", Nothing, Keys.Space)
                Dim mandatory = Open(Of WindowsApplication1.FrmSetMandatory)(menu, "mnumandatory")
                LoginTests.Answering(Sub() link(mandatory, "hleRefresh"))
                For Each grid In {({"moLDViewGrid", "grVwLDBackOffice"}), ({"moCDSLViewGrid", "grVwLDCDSL"}), ({"moNSDLViewGrid", "grVwLDNSDL"})}
                    If CStr(fields(mandatory, grid(0)).Rows(0)("NMANDATORY")) <> "Y" Then tick(mandatory, grid(1))
                Next
                Assert.Contains("Mandatory Fields Updated Successfully", AnsweringYes(Sub() link(mandatory, "hleSave")))
                Assert.Contains("Dealer Code", OtherMastersTests.Doing(Sub() link(mandatory, "hleExcel")))
                ' The two screens lock each other's menu items, and Exit frees them on the program's own menu, so Reset
                ' Mandatory opens from a new login's menu: it lists the mandatory fields, and the LD one unticked is no
                ' longer mandatory.
                mandatory.Dispose()
                menu.Dispose()
                menu = LoggedInMenu("CCMADMIN", "Ccm12345")
                Dim reset = Open(Of WindowsApplication1.frmReset)(menu, "mnuResetDisplay")
                LoginTests.Answering(Sub() link(reset, "hleRefresh"))
                Assert.Equal("Dealer Code", fields(reset, "moLDViewGrid").Rows.Cast(Of DataRow).Single()("CCONTROLCAPTION"))
                tick(reset, "grVwLDBackOffice")
                Assert.Contains("Mandatory Fields Updated Successfully", AnsweringYes(Sub() link(reset, "hleSave")))
                LoginTests.Answering(Sub() link(reset, "hleRefresh"))
                Assert.Equal({0, 1, 1}, {"moLDViewGrid", "moCDSLViewGrid", "moNSDLViewGrid"}.Select(Function(g) fields(reset, g).Rows.Count).ToArray())
                ' The LD list no longer shows the field it no longer lists.
                Assert.Equal(0, CType(Member(reset, "grVwLDBackOffice"), DevExpress.XtraGrid.Views.Grid.GridView).RowCount)
            Finally
                For Each f In menu.MdiChildren
                    f.Dispose()
                Next
                menu.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SetDummyFieldsDisablesAFieldShowsItDisabledAgainAndExportsIt()
        Using ftp As New FtpReceiver()
            Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
            Try
                Dim screen = Open(Of WindowsApplication1.frmSSLDummydisable)(menu, "mnuSetDummyFields")
                Dim fields = Function() CType(CType(Member(screen, "GrConColumns"), DevExpress.XtraGrid.GridControl).DataSource, DataView).Table
                LoginTests.Answering(Sub() Toolbar(screen, "Refresh"))
                fields().Select("CCONTROLCAPTION = 'Dealer Code'").Single()("CDUMMYFIELD") = "Y"
                Assert.Contains("Dummy Fields Updated Successfully", AnsweringYes(Sub() Toolbar(screen, "Save")))
                LoginTests.Answering(Sub() Toolbar(screen, "Refresh"))
                Assert.Equal("Y", fields().Select("CCONTROLCAPTION = 'Dealer Code'").Single()("CDUMMYFIELD"))
                Assert.Contains("Dealer Code", OtherMastersTests.Doing(Sub() Toolbar(screen, "Excel")))
            Finally
                For Each f In menu.MdiChildren
                    f.Dispose()
                Next
                menu.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CheckUpdatesDownloadsTheUpdateOnlyWithTheFtpTransferRole()
        ' The download asks the parameters' FTP host for ccmupdate.zip on the port its URL names, none (21): a host that
        ' names the served FTP server's port, with no port of its own, takes it there, and the uploads too.
        File.WriteAllText(Path.Combine(ImportFolder, "ccmupdate.zip"), "test update")
        LoggedInMenu("CCMADMIN", "Ccm12345").Dispose()
        ReportsTests.Execute("UPDATE tblparameter SET chostname = 'ftp://127.0.0.1:2121/', nportnumber = 0")
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Dim screen = Open(Of WindowsApplication1.frmCheckUpdates)(menu, "mnucheckupdates")
            CType(Member(screen, "nchkAgreement"), DevExpress.XtraEditors.CheckEdit).Checked = True
            Dim download = CType(Member(screen, "cmdDownload"), DevExpress.XtraEditors.SimpleButton)
            Assert.Contains("FTP Transfer Role not given to user", AnsweringYes(Sub() download.PerformClick()))

            ' Userwise Roles gives CCMADMIN the FTP transfer role.
            Dim role = Open(Of WindowsApplication1.FrmUserRole)(menu, "mnuuserrole")
            CType(Member(role, "leUserRole"), DevExpress.XtraEditors.LookUpEdit).EditValue = "FTPTRANSFER"
            LoginTests.Answering(Sub() Toolbar(role, "Edit"))
            CType(Member(role, "mouserrole"), DataTable).Select("coperator = 'CCMADMIN'").Single()("NSELECTED") = 1
            Assert.Contains("Roles Saved Successfully", AnsweringYes(Sub() Toolbar(role, "Save")))

            ' The save dialog offers ccmupdate.zip in the current folder.
            File.Delete("ccmupdate.zip")
            Dim shown = AnsweringYes(Sub() download.PerformClick(), "ccmupdate.zip")
            Dim saved = shown.Single(Function(m) m.StartsWith("File is downloaded To ")).Substring("File is downloaded To ".Length)
            Assert.Equal("test update", File.ReadAllText(saved))
            File.Delete(saved)
        Finally
            ReportsTests.Execute("UPDATE tblparameter SET chostname = 'ftp://127.0.0.1/', nportnumber = 2121")
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DishonorEntryAsksForTheOptionBeforeItRefreshes()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Dim screen = Open(Of WindowsApplication1.frmDishonorEntry)(menu, "mnuDishonorExport")
            Assert.Equal({"Please select the option and then Refresh"}, AnsweringYes(Sub() CType(Member(screen, "cmdRefresh"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DishonorEntryListsTheRefundableChequesExportsTheirBrokerageAndMarksThemReversed()
        ' The folder stays: the file dialog opens next time in the folder it saved to last.
        Dim folder = Path.Combine(Path.GetTempPath(), "dishonour-export")
        Directory.CreateDirectory(folder)
        For Each old In Directory.GetFiles(folder)
            File.Delete(old)
        Next
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Dim screen = Open(Of WindowsApplication1.frmDishonorEntry)(menu, "mnuDishonorExport")
            CType(Member(screen, "lefirm"), DevExpress.XtraEditors.LookUpEdit).EditValue = "1"
            CType(Member(screen, "leOption"), DevExpress.XtraEditors.LookUpEdit).EditValue = "Cheque Refundable"
            Dim refresh = CType(Member(screen, "cmdRefresh"), DevExpress.XtraEditors.SimpleButton)
            Assert.Empty(AnsweringYes(Sub() refresh.PerformClick()))
            Dim rows = CType(CType(Member(screen, "GrconData"), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows
            Assert.Equal({"C0001"}, rows.Cast(Of DataRow).Select(Function(r) CStr(r("CLIENT_CODE"))))
            ' The delivery and the jobbing file keep the names the export gives them, in the folder the dialog opens.
            CType(Member(screen, "SaveFileDialog1"), SaveFileDialog).InitialDirectory = folder
            Assert.Equal({"Do You Want To Generate the File", "Cheque Status Updated Successfully"}, AnsweringYes(Sub() CType(Member(screen, "cmdSave"), DevExpress.XtraEditors.SimpleButton).PerformClick(), folder))
            Dim day = Now.Date.ToString("dd/MM/yyyy")
            Assert.Equal({",DB01,BSE,NM," & day & ",0,Y~123456,"}, File.ReadAllLines(Directory.GetFiles(folder, "ChequeRefundable_BrokReduDeli*.Csv").Single()))
            Assert.Equal({",JB01,NSE,NW," & day & ",0,Y~123456,"}, File.ReadAllLines(Directory.GetFiles(folder, "ChequeRefundable_BrokReduJob*.Csv").Single()))
            Assert.Empty(AnsweringYes(Sub() refresh.PerformClick()))
            Assert.Empty(CType(CType(Member(screen, "GrconData"), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
            For Each written In Directory.GetFiles(folder)
                File.Delete(written)
            Next
        End Try
    End Sub

    ''' <summary>Dishonor Entry's Save with its file dialog cancelled leaves the cheque to be exported again.</summary>
    <Fact>
    Public Sub DishonorEntryWithItsFileDialogCancelledLeavesTheChequeUnmarked()
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            ReportsTests.Execute("UPDATE tblutispecificbank SET creversalbrokflag = 'N' WHERE cchequenumber = '123456'")
            Dim screen = Open(Of WindowsApplication1.frmDishonorEntry)(menu, "mnuDishonorExport")
            CType(Member(screen, "lefirm"), DevExpress.XtraEditors.LookUpEdit).EditValue = "1"
            CType(Member(screen, "leOption"), DevExpress.XtraEditors.LookUpEdit).EditValue = "Cheque Refundable"
            Dim refresh = CType(Member(screen, "cmdRefresh"), DevExpress.XtraEditors.SimpleButton)
            Assert.Empty(AnsweringYes(Sub() refresh.PerformClick()))
            Assert.DoesNotContain("Cheque Status Updated Successfully", AnsweringYes(Sub() CType(Member(screen, "cmdSave"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
            Assert.Empty(AnsweringYes(Sub() refresh.PerformClick()))
            Dim rows = CType(CType(Member(screen, "GrconData"), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows
            Assert.Equal({"C0001"}, rows.Cast(Of DataRow).Select(Function(r) CStr(r("CLIENT_CODE"))))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
        End Try
    End Sub

    ''' <summary>Dishonor Entry lists the uncleared cheques (the L&amp;D cash book's receipts the bank has not reconciled
    ''' some trading days on), exports their return schemes' brokerage and marks them reversed.</summary>
    <Fact>
    Public Sub DishonorEntryListsTheUnclearedChequesOfTheCashBookAndExportsThem()
        Dim folder = Path.Combine(Path.GetTempPath(), "dishonour-export")
        Directory.CreateDirectory(folder)
        For Each old In Directory.GetFiles(folder)
            File.Delete(old)
        Next
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Dim screen = Open(Of WindowsApplication1.frmDishonorEntry)(menu, "mnuDishonorExport")
            CType(Member(screen, "lefirm"), DevExpress.XtraEditors.LookUpEdit).EditValue = "1"
            CType(Member(screen, "leOption"), DevExpress.XtraEditors.LookUpEdit).EditValue = "Cheque Uncleared"
            Dim refresh = CType(Member(screen, "cmdRefresh"), DevExpress.XtraEditors.SimpleButton)
            Assert.Empty(AnsweringYes(Sub() refresh.PerformClick()))
            Dim rows = CType(CType(Member(screen, "GrconData"), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows
            Assert.Equal({"C0002 654321"}, rows.Cast(Of DataRow).Select(Function(r) r("CLIENT_CODE") & " " & r("CCHEQUENUMBER")))
            CType(Member(screen, "SaveFileDialog1"), SaveFileDialog).InitialDirectory = folder
            Assert.Equal({"Do You Want To Generate the File", "Cheque Status Updated Successfully"}, AnsweringYes(Sub() CType(Member(screen, "cmdSave"), DevExpress.XtraEditors.SimpleButton).PerformClick(), folder))
            Assert.Contains("Y~654321", File.ReadAllText(Directory.GetFiles(folder, "ChequeUncleared_BrokReduDeli*.Csv").Single()))
            Assert.Empty(AnsweringYes(Sub() refresh.PerformClick()))
            Assert.Empty(CType(CType(Member(screen, "GrconData"), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
            For Each written In Directory.GetFiles(folder)
                File.Delete(written)
            Next
        End Try
    End Sub

    ''' <summary>Dishonor Entry lists the bounced cheques (a cash book reversal of a client's receipt cheque) of the firm
    ''' asked for, and after the export they are marked reversed and listed no more.</summary>
    <Fact>
    Public Sub DishonorEntryListsTheBouncedChequesOfTheCashBookAndMarksThemReversed()
        Dim folder = Path.Combine(Path.GetTempPath(), "dishonour-export")
        Directory.CreateDirectory(folder)
        Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
        Try
            Dim screen = Open(Of WindowsApplication1.frmDishonorEntry)(menu, "mnuDishonorExport")
            ' The clients' L&D firm (db/129's F01).
            CType(Member(screen, "lefirm"), DevExpress.XtraEditors.LookUpEdit).EditValue = "F01"
            CType(Member(screen, "leOption"), DevExpress.XtraEditors.LookUpEdit).EditValue = "Cheque Bounce"
            Dim refresh = CType(Member(screen, "cmdRefresh"), DevExpress.XtraEditors.SimpleButton)
            Assert.Empty(AnsweringYes(Sub() refresh.PerformClick()))
            Dim rows = CType(CType(Member(screen, "GrconData"), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows
            Assert.Equal({"C0001 345678 R-345678"}, rows.Cast(Of DataRow).Select(Function(r) r("CLIENT_CODE") & " " & r("CCHEQUENUMBER") & " " & r("CREVERSALCHEQUENUMBER")))
            CType(Member(screen, "SaveFileDialog1"), SaveFileDialog).InitialDirectory = folder
            Assert.Contains("Cheque Status Updated Successfully", AnsweringYes(Sub() CType(Member(screen, "cmdSave"), DevExpress.XtraEditors.SimpleButton).PerformClick(), folder))
            Assert.Empty(AnsweringYes(Sub() refresh.PerformClick()))
            Assert.Empty(CType(CType(Member(screen, "GrconData"), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            menu.Dispose()
            For Each written In Directory.GetFiles(folder)
                File.Delete(written)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub SendSmsSavesTheMessagesOfItsTypes()
        Using ftp As New FtpReceiver()
            Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
            Try
                Dim screen = Open(Of WindowsApplication1.frmSendSMS)(menu, "mnuSendSMS")
                Dim messages = Function() CType(CType(Member(screen, "grConMessage"), DevExpress.XtraGrid.GridControl).DataSource, DataView).Table
                Dim edit = CType(Member(screen, "chkMessageEdit"), DevExpress.XtraEditors.CheckEdit)
                ' Unticked, Edit opens the messages; ticked again, it saves them.
                LoginTests.Answering(Sub() edit.Checked = False)
                Dim edited = messages()
                edited.Select("NSMSTYPE = 2").Single()("Message") = "Dear <CLIENTNAME>, your bank is changed, as asked"
                Assert.Contains("Message Setting Saved Successfully", AnsweringYes(Sub() edit.Checked = True))
                ' The messages are read again from the database.
                Assert.NotSame(edited, messages())
                Assert.Equal("Dear <CLIENTNAME>, your bank is changed, as asked", messages().Select("NSMSTYPE = 2").Single()("Message"))
            Finally
                For Each f In menu.MdiChildren
                    f.Dispose()
                Next
                menu.Dispose()
            End Try
        End Using
    End Sub

    ''' <summary>Send SMS sends the default message to a client it lists, through the gateway of provider 5 (here a
    ''' small one on 127.0.0.1 that answers success), and logs the message with the gateway's answer.</summary>
    <Fact>
    Public Sub SendSmsSendsToATickedClientThroughTheGatewayLogsAndExportsIt()
        Dim execute = Sub(sql As String) GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_Execute", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Nothing, {sql})
        Dim sent As New List(Of String)
        Using gateway As New HttpListener()
            gateway.Prefixes.Add("http://127.0.0.1:8733/sms/")
            gateway.Start()
            Dim serve As New Threading.Thread(Sub()
                                                  Try
                                                      Do
                                                          Dim c = gateway.GetContext()
                                                          SyncLock sent
                                                              sent.Add(c.Request.QueryString("mobile") & " " & c.Request.QueryString("text"))
                                                          End SyncLock
                                                          Dim reply = Text.Encoding.UTF8.GetBytes("{""status"":""success""}")
                                                          c.Response.OutputStream.Write(reply, 0, reply.Length)
                                                          c.Response.Close()
                                                      Loop
                                                  Catch ex As Exception When TypeOf ex Is HttpListenerException OrElse TypeOf ex Is ObjectDisposedException
                                                  End Try
                                              End Sub) With {.IsBackground = True}
            serve.Start()
            Dim menu = LoggedInMenu("CCMADMIN", "Ccm12345")
            Try
                execute("DELETE FROM tblsmsprovider WHERE nsmsprovider = 5")
                execute("INSERT INTO tblsmsprovider (nsmsprovider, csmsproviderlink, csmsuseridcaption, csmsuserid, csmsuserpwdcaption, csmsuserpwd, cphonenocaption, ctextcaption, cmessagesender) VALUES (5, 'http://127.0.0.1:8733/sms/?', 'user', 'ccm', 'password', 'ccm', 'mobile', 'text', 'CCMSMS')")
                Dim screen = Open(Of WindowsApplication1.frmSendSMS)(menu, "mnuSendSMS")
                Dim table = Function(grid As String) CType(CType(Member(screen, grid), DevExpress.XtraGrid.GridControl).DataSource, DataView).Table
                table("grConSMSType").Select("NSMSTYPE = 1").Single()("Select") = 1D
                For Each message As DataRow In table("grConMessage").Rows
                    message("Message") = "Your account is opened"
                Next
                CType(Member(screen, "chkDefaultMessage"), DevExpress.XtraEditors.CheckEdit).Checked = True
                Assert.Empty(AnsweringYes(Sub() Toolbar(screen, "Refresh")))
                table("grconSMSDetail").Select("CCLIENTCODE = 'C0001'").Single()("SENDSMS") = 1D
                Assert.Equal({"SMS Details updated successfully"}, AnsweringYes(Sub() Toolbar(screen, "Send SMS")))
                Assert.Equal({"9800000001 Your account is opened"}, sent)
                Dim logged = table("grconViewLog").Select("[Client Code] = 'C0001'").Last()
                Assert.Equal({"9800000001", "Message Sent Successfully"}, {logged("Mobile No"), logged("Returned Message")})
                Assert.Contains("C0001", OtherMastersTests.Doing(Sub() Toolbar(screen, "Excel")))
                ' A "#" in the message reaches the gateway with the rest of the text after it.
                For Each message As DataRow In table("grConMessage").Rows
                    message("Message") = "Your A/c #1 is opened"
                Next
                sent.Clear()
                Assert.Equal({"SMS Details updated successfully"}, AnsweringYes(Sub() Toolbar(screen, "Send SMS")))
                Assert.Equal({"9800000001 Your A/c #1 is opened"}, sent)
                ' Without the default message, a client listed after C0001 whose status has no template is sent nothing,
                ' not C0001's message.
                CType(Member(screen, "chkDefaultMessage"), DevExpress.XtraEditors.CheckEdit).Checked = False
                table("grConMessage").Select("NSMSTYPE = 1").Single()("CCLIENTSTATUS") = "T"
                table("grconSMSDetail").Select("CSMSTYPE1 <> 'T' AND CCLIENTCODE > 'C0001'").First()("SENDSMS") = 1D
                CType(Member(screen, "grvwSMSDetail"), DevExpress.XtraGrid.Views.Grid.GridView).Columns("CCLIENTCODE").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
                sent.Clear()
                Assert.Equal({"Message is not selected for sending"}, AnsweringYes(Sub() Toolbar(screen, "Send SMS")))
                Assert.Equal({"9800000001 Your A/c #1 is opened"}, sent)
            Finally
                For Each f In menu.MdiChildren
                    f.Dispose()
                Next
                menu.Dispose()
                execute("DELETE FROM tblsmsprovider WHERE nsmsprovider = 5")
                gateway.Stop()
            End Try
        End Using
    End Sub
End Class

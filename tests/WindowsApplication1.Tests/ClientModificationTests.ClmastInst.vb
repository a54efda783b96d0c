Imports System.Windows.Forms
Imports Xunit

' The institutional client master (frmclmastinst) as frmMenu opens it for the seeded user after the HO login.
Partial Public Class ClientModificationTests

    ''' <summary>Logs in, opens Institutional Client Master from its menu item and hands the screen and whether the
    ''' menu item stayed enabled to the test's steps; closes both after.</summary>
    Private Shared Sub WithInstitutionalClientMaster(steps As Action(Of Form, Boolean))
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            LoginTests.Answering(Sub() ok = login.OnLoginLoad() AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate())
            Assert.True(ok)
        End Using
        Dim menu As New WindowsApplication1.frmMenu()
        Dim opened As Form = Nothing, itemEnabled As Boolean = True
        Try
            Dim shown = LoginTests.Answering(Sub()
                                                 menu.Show()
                                                 Dim item = CType(menu.GetType().GetField("_mnuinstclmastnew", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(menu), DevExpress.XtraBars.BarItem)
                                                 item.PerformClick()
                                                 Application.DoEvents()
                                                 opened = menu.MdiChildren.SingleOrDefault()
                                                 itemEnabled = item.Enabled
                                             End Sub)
            Assert.True(opened IsNot Nothing AndAlso opened.Visible, String.Join(" | ", shown))
            Assert.Empty(shown)
            steps(opened, itemEnabled)
        Finally
            LoginTests.Answering(Sub()
                                     If opened IsNot Nothing Then opened.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub

    Private Shared Function ToolbarOf(screen As Form) As DevExpress.XtraBars.BarManager
        Return CType(screen.GetType().GetField("_brMainMenu", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), DevExpress.XtraBars.BarManager)
    End Function

    ''' <summary>Institutional Client Master opens frmclmastinst with its toolbar and its firm list, and disables its
    ''' menu item.</summary>
    <Fact>
    Public Sub InstitutionalClientMasterOpensFromItsMenuItem()
        WithInstitutionalClientMaster(
            Sub(screen, itemEnabled)
                Assert.Equal("frmclmastinst", screen.GetType().Name)
                Assert.False(itemEnabled)
                Assert.Equal({"New", "Save", "Edit", "Browse", "Find", "Export", "Close"}, ToolbarOf(screen).Items.Cast(Of DevExpress.XtraBars.BarItem).Select(Function(i) i.Name).ToArray())
                Dim firms = CType(screen.GetType().GetProperty("leldfirmname", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), DevExpress.XtraEditors.LookUpEdit)
                Assert.NotNull(firms.Properties.DataSource)
            End Sub)
    End Sub

    ''' <summary>Save asks for a client code first (the screen's own message); with one, it stops
    ''' at the client's status check, whose query comes from the hidden string table (its stamp alone reaches the
    ''' database, which refuses it), with its no-group message and without asking to save.</summary>
    <Fact>
    Public Sub InstitutionalClientMasterSaveStopsOnItsHiddenStatusQuery()
        WithInstitutionalClientMaster(
            Sub(screen, itemEnabled)
                Dim save = ToolbarOf(screen).Items.Cast(Of DevExpress.XtraBars.BarItem).Single(Function(i) i.Name = "Save")
                Dim code = CType(screen.GetType().GetProperty("ctxtClientCode", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), DevExpress.XtraEditors.TextEdit)
                Assert.True(save.Enabled)
                Dim shown = LoginTests.Answering(Sub() save.PerformClick())
                Assert.Equal({"Institutional Client Master"}, shown.ToArray())
                code.Text = "INSTM1"
                shown = LoginTests.Answering(Sub() save.PerformClick())
                Assert.Single(shown.Where(Function(caption) caption = "Institutional Client Master"))
            End Sub)
    End Sub

    ''' <summary>Find opens the client search window and Browse the client list, both over queries from the hidden
    ''' string table (the list's query reaches the database as its stamp alone, which it refuses); closed with no
    ''' client chosen, neither fetches one.</summary>
    <Fact>
    Public Sub InstitutionalClientMasterFindAndBrowseOpenTheirListsOverHiddenQueries()
        WithInstitutionalClientMaster(
            Sub(screen, itemEnabled)
                Dim items = ToolbarOf(screen).Items.Cast(Of DevExpress.XtraBars.BarItem)
                Dim code = CType(screen.GetType().GetProperty("ctxtClientCode", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), DevExpress.XtraEditors.TextEdit)
                Dim shown = LoginTests.Answering(Sub() items.Single(Function(i) i.Name = "Find").PerformClick())
                Assert.Single(shown)
                Assert.DoesNotContain(shown, Function(caption) caption.Contains("Application Error"))
                shown = LoginTests.Answering(Sub() items.Single(Function(i) i.Name = "Browse").PerformClick())
                Assert.Contains(shown, Function(caption) caption.Contains("Application Error"))
                Assert.Equal("", code.Text)
            End Sub)
    End Sub

    ''' <summary>After Edit (which turns the export on), the client code entered is copied to the L&amp;D own code as the
    ''' user leaves it, and Export writes the client's files from the fields and lookups entered: the master file holds one line of "|"-separated fields closed by its "<##>" marker, the exchange file
    ''' is beside it.</summary>
    <Fact>
    Public Sub InstitutionalClientMasterExportsTheClientEntered()
        WithInstitutionalClientMaster(
            Sub(screen, itemEnabled)
                Dim field = Function(name As String) screen.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen)
                Dim items = ToolbarOf(screen).Items.Cast(Of DevExpress.XtraBars.BarItem)
                Dim export = items.Single(Function(i) i.Name = "Export")
                Assert.False(export.Enabled)
                LoginTests.Answering(Sub() items.Single(Function(i) i.Name = "Edit").PerformClick())
                Assert.True(export.Enabled)
                Dim code = CType(field("ctxtClientCode"), DevExpress.XtraEditors.TextEdit), clientName = CType(field("ctxtldClientname"), DevExpress.XtraEditors.TextEdit)
                code.Focus()
                code.Text = "INSTM1"
                clientName.Focus()
                clientName.Text = "INSTITUTION M ONE"
                Assert.Equal("INSTM1", CType(field("Ctxtdisplayowncode"), DevExpress.XtraEditors.TextEdit).Text)
                For Each choice In {"leldfirmname=1", "leGenprefix=M/S", "leGencorrestate=MAHARASHTRA", "leGenpermstate=MAHARASHTRA", "leGencorrecountry=INDIA", "leGenpermcountry=INDIA", "leservicestate=MAHARASHTRA", "lelduccclientcategory=CORPORATE"}
                    CType(field(choice.Split("="c)(0)), DevExpress.XtraEditors.LookUpEdit).EditValue = choice.Split("="c)(1)
                Next
                Dim folder = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "InstClientExport")
                Dim master = IO.Path.Combine(folder, "CLMST" & Format(Now, "ddMMyyyy"))
                If IO.File.Exists(master) Then IO.File.Delete(master)
                LoginTests.Answering(Sub() export.PerformClick())
                Dim lines = IO.File.ReadAllLines(master)
                Assert.StartsWith("INSTM1|INSTITUTION M ONE|", lines(0))
                Assert.Equal("<##>", lines(1))
                Assert.True(IO.File.Exists(IO.Path.Combine(folder, "CLINF" & Format(Now, "ddMMyyyy"))))
            End Sub)
    End Sub

    ''' <summary>An Export that stops on a lookup left empty closes the master file it had opened, so the Export
    ''' that follows, with the lookups chosen, writes the client's master line into it.</summary>
    <Fact>
    Public Sub InstitutionalClientMasterExportsAgainAfterAnExportThatStopped()
        WithInstitutionalClientMaster(
            Sub(screen, itemEnabled)
                Dim field = Function(name As String) screen.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen)
                Dim items = ToolbarOf(screen).Items.Cast(Of DevExpress.XtraBars.BarItem)
                LoginTests.Answering(Sub() items.Single(Function(i) i.Name = "Edit").PerformClick())
                CType(field("ctxtClientCode"), DevExpress.XtraEditors.TextEdit).Text = "INSTM2"
                Dim master = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "InstClientExport", "CLMST" & Format(Now, "ddMMyyyy"))
                Assert.Contains(LoginTests.Answering(Sub() items.Single(Function(i) i.Name = "Export").PerformClick()), Function(caption) caption.Contains("Application Error"))
                For Each choice In {"leldfirmname=1", "leGenprefix=M/S", "leGencorrestate=MAHARASHTRA", "leGenpermstate=MAHARASHTRA", "leGencorrecountry=INDIA", "leGenpermcountry=INDIA", "leservicestate=MAHARASHTRA", "lelduccclientcategory=CORPORATE"}
                    CType(field(choice.Split("="c)(0)), DevExpress.XtraEditors.LookUpEdit).EditValue = choice.Split("="c)(1)
                Next
                LoginTests.Answering(Sub() items.Single(Function(i) i.Name = "Export").PerformClick())
                Assert.StartsWith("INSTM2|", IO.File.ReadAllText(master))
            End Sub)
    End Sub
End Class

Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' The tests open the program's windows; they run one at a time (Mono's WinForms is not made for windows on two threads).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: TestFramework("WindowsApplication1.Tests.KeepingTheTestDomain", "WindowsApplication1.Tests")>
<Assembly: LoginTests.BackInCompany0010>

''' <summary>
''' xunit's own framework, with two guards against Mono's libgdiplus, which is not made for its objects deleted on one
''' thread while another draws: a font, picture, graphics or other drawing object that no window holds any more is not
''' deleted by the finalizer thread while the tests' thread draws (that corrupted the heap now and then, "double free or
''' corruption" in GdipDeleteFont, or in cairo_surface_destroy), but disposed on the windows' thread when it is idle; and the
''' tests' AppDomain is not unloaded after the run, which finalized every object still held at once. Mono keeps a domain
''' whose unload handler throws; the runner goes on and sends the results, and the test host is ended with the domain.
''' </summary>
Public Class KeepingTheTestDomain
    Inherits Sdk.XunitTestFramework
    Public Sub New(sink As Abstractions.IMessageSink)
        MyBase.New(sink)
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Throw New CannotUnloadAppDomainException("kept until the test host ends")
        If Type.GetType("Mono.Runtime") Is Nothing Then Return
        Dim hidden = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.DeclaredOnly
        Dim harmony As New HarmonyLib.Harmony("WindowsApplication1.Tests")
        Dim leaving As New HarmonyLib.HarmonyMethod(GetType(KeepingTheTestDomain).GetMethod(NameOf(LeavingTheObject), hidden Or Reflection.BindingFlags.Static))
        AddHandler Application.Idle, AddressOf DisposingTheLeftObjects
        For Each drawingType In GetType(Drawing.Font).Assembly.GetTypes()
            Dim finalizer = drawingType.GetMethod("Finalize", hidden Or Reflection.BindingFlags.Instance, Nothing, Type.EmptyTypes, Nothing)
            If finalizer IsNot Nothing AndAlso Not drawingType.IsGenericTypeDefinition Then harmony.Patch(finalizer, prefix:=leaving)
        Next
    End Sub

    Private Shared ReadOnly LeftObjects As New Concurrent.ConcurrentQueue(Of IDisposable)

    ''' <summary>Runs before a drawing object's Finalize and skips it: the object waits for the windows' thread.</summary>
    Private Shared Function LeavingTheObject(__instance As Object) As Boolean
        Dim left = TryCast(__instance, IDisposable)
        If left IsNot Nothing Then LeftObjects.Enqueue(left)
        Return False
    End Function

    Private Shared Sub DisposingTheLeftObjects(sender As Object, e As EventArgs)
        Dim left As IDisposable = Nothing
        While LeftObjects.TryDequeue(left)
            Try
                left.Dispose()
            Catch ex As Exception
                ' an object its finalizer would have freed quietly
            End Try
        End While
    End Sub
End Class

' Drives the client's HO login through frmLogin's own code, as frmMenu's relogin does (OnLoginLoad, OnConnect,
' AfterConnectValidate), against the local database (db/start.sh) with the seeded user. Needs an X display.
Public Class LoginTests
    Private Shared ReadOnly Program As Reflection.Assembly = GetType(WindowsApplication1.frmLogin).Assembly

    Private Shared ReadOnly Built As String = AppDomain.CurrentDomain.BaseDirectory
    Private Shared Company As String = "0010"

    ' The login reads LdMaster.ini (and, for company 0022, firm.xml) and the version of ZENSATRO.EXE beside the running
    ' program and under CMHOME\ZENSATRO; the test runner is the running program here.
    Shared Sub New()
        ' The login reads today's date written as dd/MM/yyyy back as a date: the users' short date format.
        Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo("en-GB")
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.DefaultThreadCurrentCulture
        For Each f In {"ZENSATRO.EXE", "LdMaster.ini", "firm.xml"}
            Place(Path.Combine(Built, f), Path.Combine(Application.StartupPath, f))
        Next
        Dim home = Path.Combine(Path.GetTempPath(), "cmhome-tests")
        Directory.CreateDirectory(Path.Combine(home, "ZENSATRO"))
        Place(Path.Combine(Built, "ZENSATRO.EXE"), Path.Combine(home, "ZENSATRO", "ZENSATRO.EXE"))
        Environment.SetEnvironmentVariable("CMHOME", home)
        ' The login makes c:\Temp when Dir does not find it; under Mono Dir looks for it as Temp in a folder "c:".
        Directory.CreateDirectory(Path.Combine(Environment.CurrentDirectory, "c:", "Temp"))
        ' Mono's file window opens on the desktop folder when the folder it last showed is gone, and refuses a file there
        ' while that folder does not exist.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
    End Sub

    ''' <summary>Other test runs on this machine read these places at the same time: a copy takes its place by a rename,
    ''' as a file half written over crashes Mono's reader of a file's version (FileVersionInfo) in the login.</summary>
    Private Shared Sub Place(source As String, target As String)
        Dim part = target & "." & Process.GetCurrentProcess().Id
        File.Copy(source, part, True)
        If File.Exists(target) Then File.Replace(part, target, Nothing) Else File.Move(part, target)
    End Sub

    ''' <summary>The user of a seeded company (db/161_companies.sql): CCMADMIN for 0010, CCM and the code for the others.</summary>
    Friend Shared Function UserOf(code As String) As String
        Return If(code = "0010", "CCMADMIN", "CCM" & code)
    End Function

    ''' <summary>
    ''' Puts the program where it starts for another seeded company: it has read no company row yet (each login adds one
    ''' to gCompanyinfo, whose 16th value, the first login's company code, the menu reads) nor shown a menu. The next
    ''' login, as that company's user, reads the company's LdMaster.ini (LoginLoaded).
    ''' </summary>
    Friend Shared Sub StartingAs(code As String, Optional fresh As Boolean = False)
        If code = Company AndAlso Not fresh Then Return
        Dim forms = Program.GetType("WindowsApplication1.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        forms.GetType().GetProperty("frmMenu").SetValue(forms, Nothing)
        CType(Global_("gCompanyinfo"), Microsoft.VisualBasic.Collection).Clear()
        Company = code
    End Sub

    ''' <summary>
    ''' The login's load, whose Sub Main reads LdMaster.ini beside the program: the ini of the company the program starts
    ''' as (LdMaster.code.ini), company 0010's again at once, as other test runs on this machine read the same place.
    ''' </summary>
    Friend Shared Function LoginLoaded(login As WindowsApplication1.frmLogin) As Boolean
        If Company = "0010" Then Return login.OnLoginLoad()
        Dim ini = Path.Combine(Application.StartupPath, "LdMaster.ini")
        Place(Path.Combine(Built, "LdMaster." & Company & ".ini"), ini)
        Try
            Return login.OnLoginLoad()
        Finally
            Place(Path.Combine(Built, "LdMaster.ini"), ini)
        End Try
    End Function

    ''' <summary>After each test that logged in to another company, the program starts again as company 0010's.</summary>
    Public Class BackInCompany0010
        Inherits Sdk.BeforeAfterTestAttribute
        Public Overrides Sub After(test As Reflection.MethodInfo)
            StartingAs("0010")
        End Sub
    End Class

    ''' <summary>Closes the message boxes the program shows while the action runs and gives their captions; a window that
    ''' <paramref name="first"/> takes (gives True for), in the same tick, is left to it.</summary>
    Friend Shared Function Answering(action As Action, Optional first As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Modal AndAlso Not StoppingThumbnails(f) AndAlso Not (first IsNot Nothing AndAlso first(f)) Then shown.Add(f.Text) : f.Close()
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

    ''' <summary>
    ''' Mono's file window makes its pictures' thumbnails on a thread that hands each to the window and holds a lock
    ''' meanwhile; Open and Save wait for that lock, so a click while a thumbnail is handed on waits forever. Tells the
    ''' thread to stop and gives True the first time: the caller clicks on its next tick, when the window has taken it.
    ''' </summary>
    Friend Shared Function StoppingThumbnails(dialog As Control) As Boolean
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        For Each c As Control In dialog.Controls
            If c.GetType().Name = "MWFFileView" Then
                Dim creator = c.GetType().GetField("thumbCreator", flags).GetValue(c)
                Dim stopped = creator?.GetType().GetField("stopped", flags)
                If creator Is Nothing OrElse CBool(stopped.GetValue(creator)) Then Return False
                stopped.SetValue(creator, True)
                Return True
            End If
            If StoppingThumbnails(c) Then Return True
        Next
        Return False
    End Function

    Private Shared Function Global_(name As String) As Object
        Return Program.GetType("WindowsApplication1.generalmodule").GetField(name).GetValue(Nothing)
    End Function

    <Fact>
    Public Sub SeededUserLogsInThroughFrmLogin()
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            Dim shown = Answering(Sub()
                                       ok = login.OnLoginLoad()
                                       ' The HO login, whichever login type an earlier test left (frmMenu's relogin sets it).
                                       Program.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                                       ok = ok AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate()
                                   End Sub)
            Assert.Empty(shown)
            Assert.True(ok)
            Assert.Equal("0010", Global_("gCompanyinfo")(16))
            Assert.Equal("CCMADMIN", Global_("gcUserId"))
        End Using
    End Sub

    ''' <summary>
    ''' Each seeded company's user logs in with its LdMaster.ini (db/161_companies.sql): the login reads that company, and
    ''' its menu shows an item that company 0010's hides (by the company's code, or by a parameter of the company's).
    ''' </summary>
    <Theory>
    <InlineData("0001", "mnuNorbenoCity")>
    <InlineData("0002", "mnuutibank")>
    <InlineData("0003", "mnuImpDalvezoXml")>
    <InlineData("0011", "mnuBrokslabverify")>
    <InlineData("0016", "mnujrgschmmaster")>
    <InlineData("0022", "mnuDalvezoPCR")>
    <InlineData("0035", "mnuclmastmodification")>
    Public Sub SeededCompanysUserLogsInAndItsMenuShowsItsItems(company As String, item As String)
        Dim shows = Function(menu As WindowsApplication1.frmMenu) CType(OtherMastersTests.Member(menu, item), DevExpress.XtraBars.BarItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Assert.False(shows(OtherMastersTests.LoggedInMenu()))
        Dim shown = OtherMastersTests.LoggedInMenu(company:=company)
        Assert.Equal(company, Global_("gCompanyinfo")(16))
        Assert.Equal(UserOf(company), Global_("gcUserId"))
        Assert.True(shows(shown))
    End Sub

    <Fact>
    Public Sub WrongPasswordGivesTheProgramsMessage()
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean = True
            Dim shown = Answering(Sub() ok = login.OnLoginLoad() AndAlso login.OnConnect(False, "CCMADMIN", "wrong-password"))
            Assert.False(ok)
            Assert.Equal({"ZENSATRO - Centralised Client Management"}, shown)
            Assert.Contains("Invalid", CStr(Global_("gcErrorMessage")), StringComparison.OrdinalIgnoreCase)
        End Using
    End Sub
End Class

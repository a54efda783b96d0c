Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The letters screen (group C-reports-letters, frmComRptLet) as the menu opens it for the seeded user, against the local
' database (db/start.sh). Needs an X display.
Public Class LettersTests
    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Private Shared Function Member(target As Object, name As String) As Object
        Dim t = target.GetType()
        Dim p = t.GetProperty(name, Hidden)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return t.GetField(name, Hidden).GetValue(target)
    End Function

    ''' <summary>The program's login type: HO (0) or Branch (1), whose data calls go through the service.</summary>
    Private Shared ReadOnly LoginType As FieldInfo = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType")

    Private Shared Function LoggedInMenu(Optional branch As Boolean = False) As WindowsApplication1.frmMenu
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            LoginTests.Answering(Sub()
                                     ok = login.OnLoginLoad()
                                     LoginType.SetValue(Nothing, If(branch, 1, 0))
                                     ok = ok AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate()
                                 End Sub)
            Assert.True(ok)
        End Using
        ' frmMenu's default instance, which the letters screen names.
        Dim forms = GetType(WindowsApplication1.frmMenu).Assembly.GetType("WindowsApplication1.My.MyProject").GetProperty("Forms", Hidden Or BindingFlags.Static).GetValue(Nothing)
        Dim menu As WindowsApplication1.frmMenu = forms.GetType().GetProperty("frmMenu", Hidden).GetValue(forms)
        LoginTests.Answering(Sub() menu.Show())
        Return menu
    End Function

    Private Shared Function Item(menu As WindowsApplication1.frmMenu, name As String) As DevExpress.XtraBars.BarItem
        Return CType(Member(menu, name), DevExpress.XtraBars.BarItem)
    End Function

    ''' <summary>Each letter item opens the letters screen with its own letter's title and date criteria, and disables the
    ''' letter items while it is open; Exit, answered Yes, closes it and gives the items back (the stock modification
    ''' letter on a Branch login).</summary>
    <Theory>
    <InlineData("mnuEvlaliaWelcome", "Close Letter Pending", "Select Letter Date Criteria", False)>
    <InlineData("mnumodificationLet", "A/c Close Letter Pending", "Select Mail Date Criteria", False)>
    <InlineData("mnuStockModifyLetter", "", "", True)>
    Public Sub LetterItemOpensTheScreenWithItsTitleAndExitGivesTheItemsBack(itemName As String, title As String, criteria As String, branch As Boolean)
        Dim host As Process = If(branch, BranchLoginTests.StartedHost(), Nothing)
        Try
            Opens(itemName, title, criteria, branch)
        Finally
            LoginType.SetValue(Nothing, 0)
            If host IsNot Nothing AndAlso Not host.HasExited Then host.Kill() : host.WaitForExit()
        End Try
    End Sub

    Private Shared Sub Opens(itemName As String, title As String, criteria As String, branch As Boolean)
        Using menu = LoggedInMenu(branch)
            Dim shown = LoginTests.Answering(Sub() Item(menu, itemName).PerformClick())
            Application.DoEvents()
            Assert.Empty(shown)
            Dim screen = menu.MdiChildren.OfType(Of WindowsApplication1.frmComRptLet)().Single()
            Assert.Equal(title, screen.Text)
            Assert.Equal(criteria, CType(Member(screen, "grpDateSelection"), Control).Text)
            Assert.False(Item(menu, "mnuEvlaliaWelcome").Enabled)
            Assert.False(Item(menu, itemName).Enabled)
            ' Exit asks first; Yes closes the screen.
            Assert.Equal({"Are you sure want to Close "}, AdminUtilitiesTests.AnsweringYes(Sub() CType(Member(screen, "btnExit"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
            Application.DoEvents()
            Assert.True(screen.IsDisposed OrElse Not screen.Visible)
            Assert.True(Item(menu, "mnuEvlaliaWelcome").Enabled)
            Assert.True(Item(menu, itemName).Enabled)
        End Using
    End Sub

    ''' <summary>The process status window (which the letter and mail merge jobs show while they work) shows the program's
    ''' record counters with their shares on each tick, and closes once every record is over.</summary>
    <Fact>
    Public Sub ProcessStatusShowsTheCountersAndClosesWhenAllRecordsAreOver()
        Dim counters = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule")
        counters.GetField("gnTotalRec").SetValue(Nothing, 8)
        counters.GetField("gnRecOver").SetValue(Nothing, 4)
        counters.GetField("gnErrorRec").SetValue(Nothing, 1)
        Using status As New WindowsApplication1.frmProcessStatus()
            LoginTests.Answering(Sub() status.Show())
            Dim tick = GetType(WindowsApplication1.frmProcessStatus).GetMethod("tmProcess_Tick", Hidden)
            tick.Invoke(status, {status, EventArgs.Empty})
            Assert.Equal({"8", "4", "50", "3", "37.5", "1", "12.5"}, {"ctxtTotalRec", "ctxtRecOver", "ctxtPercComple", "ctxtCorrectRec", "ctxtPercCorrect", "ctxtErrorRec", "ctxtPercError"}.Select(Function(n) CType(Member(status, n), Control).Text))
            Assert.True(status.Visible)
            counters.GetField("gnRecOver").SetValue(Nothing, 8)
            tick.Invoke(status, {status, EventArgs.Empty})
            Assert.False(status.Visible)
        End Using
    End Sub

    ''' <summary>The report and letter list (frmViewReport) shows the letters with their shortcut keys; a double click on
    ''' a letter opens the letters screen for it (the bank modification letter: its title) and closes the list.</summary>
    <Fact>
    Public Sub ViewReportListsTheLettersAndOpensTheOneDoubleClicked()
        Using menu = LoggedInMenu()
            Dim list As New WindowsApplication1.frmViewReport With {.MdiParent = menu}
            Assert.Empty(LoginTests.Answering(Sub() list.Show()))
            Dim letters = CType(Member(list, "grvwLetter"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal({"Client Welcome Letter", "Modification Letter for Bank Details"}, Enumerable.Range(0, letters.RowCount).Select(Function(r) CStr(letters.GetRowCellValue(r, "Letter Name"))))
            Dim reports = CType(Member(list, "grvwReport"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal("Transmitted Client List", reports.GetRowCellValue(0, "Report Name"))
            letters.FocusedRowHandle = 1
            Assert.Empty(LoginTests.Answering(Sub() GetType(WindowsApplication1.frmViewReport).GetMethod("grvwLetter_DoubleClick", Hidden).Invoke(list, {letters, EventArgs.Empty})))
            Application.DoEvents()
            Assert.Equal("A/c Close Letter Pending", menu.MdiChildren.OfType(Of WindowsApplication1.frmComRptLet)().Single().Text)
            Assert.True(list.IsDisposed)
        End Using
    End Sub
End Class

Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The letters screen (frmComRptLet) as the menu opens it for the seeded user, against the local
' database (db/start.sh). Needs an X display.
Public Class LettersTests
    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>The program's login type: HO (0) or Branch (1), whose data calls go through the service.</summary>
    Private Shared ReadOnly LoginType As FieldInfo = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType")

    Private Shared Function Item(menu As WindowsApplication1.frmMenu, name As String) As DevExpress.XtraBars.BarItem
        Return OtherMastersTests.Member(Of DevExpress.XtraBars.BarItem)(menu, name)
    End Function

    ''' <summary>Each letter item opens the letters screen with its own letter's title and date criteria, and disables the
    ''' letter items while it is open; Exit, answered Yes, closes it and gives the items back (the stock modification
    ''' letter on a Branch login).</summary>
    <Theory>
    <InlineData("mnuEvlaliaWelcome", "Close Letter Pending", "Select Letter Date Criteria", False)>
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
        Using menu = OtherMastersTests.LoggedInMenu(branch)
            Dim shown = LoginTests.Answering(Sub() Item(menu, itemName).PerformClick())
            Application.DoEvents()
            Assert.Empty(shown)
            Dim screen = menu.MdiChildren.OfType(Of WindowsApplication1.frmComRptLet)().Single()
            Assert.Equal(title, screen.Text)
            Assert.Equal(criteria, OtherMastersTests.Member(Of Control)(screen, "grpDateSelection").Text)
            Assert.False(Item(menu, "mnuEvlaliaWelcome").Enabled)
            Assert.False(Item(menu, itemName).Enabled)
            ' The wait window that the screen showed while it loaded is gone.
            Assert.DoesNotContain("Loading...", Application.OpenForms.OfType(Of WindowsApplication1.WaitForm)().Where(Function(f) f.Visible).Select(Function(f) f.Caption))
            ' Exit asks first; Yes closes the screen.
            Assert.Equal({"Are you sure want to Close "}, OtherMastersTests.Press(screen, "btnExit"))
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
            Assert.Equal({"8", "4", "50", "3", "37.5", "1", "12.5"}, {"ctxtTotalRec", "ctxtRecOver", "ctxtPercComple", "ctxtCorrectRec", "ctxtPercCorrect", "ctxtErrorRec", "ctxtPercError"}.Select(Function(n) OtherMastersTests.Member(Of Control)(status, n).Text))
            Assert.True(status.Visible)
            counters.GetField("gnRecOver").SetValue(Nothing, 8)
            tick.Invoke(status, {status, EventArgs.Empty})
            Assert.False(status.Visible)
        End Using
        ' A run of one record keeps the window open while that record is being processed.
        counters.GetField("gnTotalRec").SetValue(Nothing, 1)
        counters.GetField("gnRecOver").SetValue(Nothing, 0)
        Using status As New WindowsApplication1.frmProcessStatus()
            LoginTests.Answering(Sub() status.Show())
            GetType(WindowsApplication1.frmProcessStatus).GetMethod("tmProcess_Tick", Hidden).Invoke(status, {status, EventArgs.Empty})
            Assert.True(status.Visible)
        End Using
    End Sub

    ''' <summary>The report and letter list (frmViewReport) shows the letters with their shortcut keys; a double click on
    ''' a letter opens the letters screen for it (the bank modification letter: its title) and closes the list.</summary>
    <Fact>
    Public Sub ViewReportListsTheLettersAndOpensTheOneDoubleClicked()
        Using menu = OtherMastersTests.LoggedInMenu()
            Dim list As New WindowsApplication1.frmViewReport With {.MdiParent = menu}
            Assert.Empty(LoginTests.Answering(Sub() list.Show()))
            Dim letters = OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "grvwLetter")
            Assert.Equal({"Client Welcome Letter", "Modification Letter for Bank Details"}, Enumerable.Range(0, letters.RowCount).Select(Function(r) CStr(letters.GetRowCellValue(r, "Letter Name"))))
            Dim reports = OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(list, "grvwReport")
            Assert.Equal("Transmitted Client List", reports.GetRowCellValue(0, "Report Name"))
            letters.FocusedRowHandle = 1
            Assert.Empty(LoginTests.Answering(Sub() GetType(WindowsApplication1.frmViewReport).GetMethod("grvwLetter_DoubleClick", Hidden).Invoke(list, {letters, EventArgs.Empty})))
            Application.DoEvents()
            Assert.Equal("A/c Close Letter Pending", menu.MdiChildren.OfType(Of WindowsApplication1.frmComRptLet)().Single().Text)
            Assert.True(list.IsDisposed)
        End Using
    End Sub
End Class

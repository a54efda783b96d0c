Imports System.Windows.Forms
Imports Xunit

' The L&D brokerage masters (group B-LD-brokerage) as frmMenu opens them for the seeded user after the HO login,
' against the local database (db/start.sh, db/116_ld_brokerage.sql). Needs an X display.
Public Class LdBrokerageTests
    Private Shared ReadOnly Program As Reflection.Assembly = GetType(WindowsApplication1.frmLogin).Assembly

    Private Shared Sub LogIn()
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            LoginTests.Answering(Sub() ok = login.OnLoginLoad() AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate())
            Assert.True(ok)
        End Using
    End Sub

    ''' <summary>Clicks the menu item as the user does: frmMenu's own handler opens the screen.</summary>
    Private Shared Function OpenFromMenu(menu As WindowsApplication1.frmMenu, item As String) As Form
        Dim barItem = CType(menu.GetType().GetField("_" & item, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(menu), DevExpress.XtraBars.BarItem)
        barItem.PerformClick()
        Application.DoEvents()
        Return menu.MdiChildren.Single()
    End Function

    <Theory>
    <InlineData("mnuProductschememaster", "frmProductSchemeMaster")>
    <InlineData("mnucarryBrok", "frmDisplayCarrybrok")>
    <InlineData("mnuConScripBrok", "frmDisplayConScripBrok")>
    <InlineData("mnuutisubbrok", "frmUtisubbrokerMast")>
    <InlineData("mnuExtraChargeMast", "frmLanbeDexExtracharge")>
    <InlineData("mnuDelBrok", "frmDisplayDelbrok")>
    <InlineData("mnuJobBrok", "frmDisplayJobBrok")>
    <InlineData("mnuTurnoverBrok", "frmDisplayTurnover")>
    <InlineData("mnuBrokSchemeMaster", "frmBrokschemeMaster")>
    <InlineData("mnuTerminalBrok", "frmDisplayTerminalBrok")>
    <InlineData("mnuOptWriterBrok", "frmDisplayOptionBrok")>
    <InlineData("mnuNormalDeviceBrok", "frmNormalDeviceBrok")>
    Public Sub MenuItemOpensItsScreen(item As String, screen As String)
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim opened As Form = Nothing, wasShown As Boolean
        ' The messages the screens still show on opening (Action Audit, General Module) are closed as the user does.
        LoginTests.Answering(Sub()
                                 menu.Show()
                                 opened = OpenFromMenu(menu, item)
                                 wasShown = opened.Visible
                                 opened.Dispose()
                                 menu.Hide()
                             End Sub)
        Assert.Equal(screen, opened.GetType().Name)
        Assert.True(wasShown)
    End Sub

    ''' <summary>Answers the program's questions with Yes (its "Do You Want To Save/Delete") and closes the other messages; gives their texts.</summary>
    Private Shared Function AnsweringYes(action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                   ' Mono's message box keeps its text in a field of its own.
                                   shown.Add(String.Join("", f.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f)))))
                                   Dim yes = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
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

    Private Shared Sub Click(manager As DevExpress.XtraBars.BarManager, name As String)
        manager.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = name).PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Function Field(Of T)(screen As Form, name As String) As T
        Return CType(screen.GetType().GetField("_" & name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), T)
    End Function

    <Fact>
    Public Sub SubBrokerIsAddedFoundModifiedAndDeleted()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim screen As Form = Nothing
        LoginTests.Answering(Sub()
                                 menu.Show()
                                 screen = OpenFromMenu(menu, "mnuutisubbrok")
                             End Sub)
        Dim manager = Field(Of DevExpress.XtraBars.BarManager)(screen, "brMainMenu")
        Dim code = Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ntxtSubBrokerCode")
        Dim name = Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtSubBrokerName")
        Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwUTISubBroker")
        Dim names = Function() Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "CSUBBROKERNAME"))).ToList()
        Try
            For Each added In {("701", "NORTHDESK"), ("702", "SOUTHDESK")}
                Click(manager, "Add")
                code.Text = added.Item1
                name.Text = added.Item2
                Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, AnsweringYes(Sub() Click(manager, "Save")))
            Next
            Assert.Contains("NORTHDESK", names())
            Assert.Contains("SOUTHDESK", names())

            Click(manager, "Edit")
            code.Text = "701"
            name.Text = "NORTH DESK"
            Assert.Equal({"Do You Want To Save", "Master Name Contains Junk Characters"}, AnsweringYes(Sub() Click(manager, "Save")))
            name.Text = "NORTHDESKTWO"
            AnsweringYes(Sub() Click(manager, "Save"))
            Assert.Contains("NORTHDESKTWO", names())

            code.Text = "702"
            name.Text = "SOUTHDESK"
            AnsweringYes(Sub() Click(manager, "Delete"))
            Assert.DoesNotContain("SOUTHDESK", names())
        Finally
            screen.Dispose()
            menu.Dispose()
        End Try
    End Sub
End Class

Imports System.Windows.Forms
Imports Xunit

' The client master's load (FrmClientMaster_New.7) for the other program's entities and flows.
Partial Public Class ClientMasterTests
    Private Shared Function Globals() As Type
        Return Program.GetType("WindowsApplication1.ClientMasterFormGlobals")
    End Function

    ''' <summary>For the AUDIT entity the load says the audit check is already filled and closes the client master
    ''' alone: the menu (and the program) stay open, its item free to open the screen again.</summary>
    <Fact>
    Public Sub AuditEntityClosesTheClientMasterOnly()
        LogIn()
        Dim legal = CType(Globals().GetField("gstrlegal", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing), String())
        legal(16) = "AUDIT"
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen As Form = Nothing
        Try
            screen = OpenFromMenu(menu, "MastInfo", shown)
            Assert.Equal({"Information"}, shown)
            Assert.True(screen Is Nothing OrElse Not screen.Visible)
            Assert.True(menu.Visible)
            Assert.True(Member(Of DevExpress.XtraBars.BarItem)(menu, "MastInfo").Enabled)
        Finally
            legal(16) = ""
            Close(screen, menu)
        End Try
    End Sub

    ''' <summary>In the direct flow the toolbar keeps Client Info alone enabled.</summary>
    <Fact>
    Public Sub DirectFlowLeavesOnlyClientInfoEnabled()
        LogIn()
        Dim direct = Globals().GetField("blnDirect", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
        direct.SetValue(Nothing, True)
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen As Form = Nothing
        Try
            screen = OpenFromMenu(menu, "MastInfo", shown)
            Dim items = Member(Of DevExpress.XtraBars.BarManager)(screen, "barmgrclmast").Items.OfType(Of DevExpress.XtraBars.BarButtonItem)().Where(Function(i) i.Caption.Trim() <> "" AndAlso i.Caption <> "Client Info").ToList()
            Assert.NotEmpty(items)
            Assert.All(items, Sub(i) Assert.False(i.Enabled, i.Caption))
        Finally
            direct.SetValue(Nothing, False)
            Close(screen, menu)
        End Try
    End Sub
End Class

Imports System.Windows.Forms
Imports Xunit

' The client master's menu items each doing its own job (new entry, test entry, retransmission, A/c type change, View
' NSDL MultiDP Record), as frmMenu opens them for the seeded user after the HO login (db/start.sh's database).
Partial Public Class ClientMasterTests
    ''' <summary>Ctrl+X closes the client master once the user confirms, and its menu items open it again.</summary>
    <Fact>
    Public Sub ClosedClientMasterOpensAgainFromItsMenu()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Try
            Assert.Equal({"Do you want to Close Client Master "}, Press(screen, Keys.Control Or Keys.X))
            Assert.False(screen.Visible)
            For Each item In {"MastInfo", "Clientinfoforretransmit", "ClientInfoforacchange", "mnCompany"}
                Assert.True(Member(Of DevExpress.XtraBars.BarItem)(menu, item).Enabled)
            Next
            screen = OpenFromMenu(menu, "ClientInfoforacchange", shown)
            Assert.True(screen.Visible)
        Finally
            Close(screen, menu)
        End Try
    End Sub

    ''' <summary>Client Master New (the test entry) saves a new client entered on its tabs.</summary>
    <Fact>
    Public Sub TestEntrySavesANewClient()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "mnuclientmasternew", shown)
        Try
            Assert.Equal({"Client T22TST Saved Successfully"}, EnterNewClient(screen, "T22TST"))
        Finally
            Close(screen, menu)
            DeleteTestClients()
        End Try
    End Sub

    ''' <summary>Client Master Setup for Retransmission corrects a saved client: found (Ctrl+E), changed and saved
    ''' again (Ctrl+S), it shows the correction when found again.</summary>
    <Fact>
    Public Sub RetransmissionCorrectsASavedClient()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "Clientinfoforretransmit", shown)
        Try
            EnterNewClient(screen, "T22RTX")
            Press(screen, Keys.Control Or Keys.E, "T22RTX")
            Field(screen, "loUsrGenInfo", "ctxtGenpan").Text = "AAAPI9999K"
            Assert.Equal({"Client T22RTX Saved Successfully"}, Press(screen, Keys.Control Or Keys.S))
            Press(screen, Keys.Escape)
            Press(screen, Keys.Control Or Keys.E, "T22RTX")
            Assert.Equal("AAAPI9999K", Field(screen, "loUsrGenInfo", "ctxtGenpan").Text)
        Finally
            Close(screen, menu)
            DeleteTestClients()
        End Try
    End Sub

    ''' <summary>View NSDL MultiDP Record makes a hidden client master of its own; the client master the user works in
    ''' still gets its KRA tab's copies (the third holder's mobile number to its L&amp;D tab) when the user comes back
    ''' to it.</summary>
    <Fact>
    Public Sub ClientMasterKeepsItsTabsWhileMultiDpIsOpen()
        LogIn("mnuViewNSDLMultiDPRec")
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Dim multiDp As Form = Nothing
        Try
            OtherMastersTests.Doing(Sub()
                                        Member(Of DevExpress.XtraBars.BarItem)(menu, "mnuViewNSDLMultiDPRec").PerformClick()
                                        Application.DoEvents()
                                        multiDp = menu.MdiChildren.Single(Function(f) f IsNot screen)
                                    End Sub)
            screen.Activate()
            Application.DoEvents()
            Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leAcType").EditValue = 1
            Dim mobile = Field(screen, "loUsrKRADetails", "ctxtthkramobile")
            mobile.Text = "9800000044"
            LoginTests.Answering(Sub() GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(mobile, {EventArgs.Empty}))
            Assert.Equal("9800000044", Field(screen, "loUsrLDDetails", "ctxtldthmobile").Text)
        Finally
            If multiDp IsNot Nothing Then OtherMastersTests.Doing(Sub() Toolbar(multiDp, "Exit"))
            Close(screen, menu)
        End Try
    End Sub
End Class

Imports System.Windows.Forms
Imports Xunit

' The client master's other tabs (CDSL, NSDL, KRA, FATCA, special, stock holding, Dalvezo, NORBENO, JV) as frmMenu
' opens the screen for the seeded user after the HO login, against the local database (db/start.sh).
Partial Public Class ClientMasterTests
    ''' <summary>The settings of the program the client master was written for (ClientMasterFormGlobals).</summary>
    Private Shared Function Setting(name As String) As Reflection.FieldInfo
        Return Program.GetType("WindowsApplication1.ClientMasterFormGlobals").GetField(name, Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
    End Function

    ''' <summary>The hidden tabs show for the entity the load (FrmClientMaster_New.7) sets the screen up for
    ''' (gstrlegal(16)): NORBENO its page, SYDALIA the UTI page with the special details, NS the Dalvezo page, UAT the
    ''' stock holding page; the JV page shows for journal transactions (gstrtranstype). Other pages stay hidden.</summary>
    <Theory>
    <InlineData("NORBENO", "", "tabpageNORBENODetails", "loUsrNORBENODetails")>
    <InlineData("SYDALIA", "", "tabpageUTIDetails", "loUsrSpecDetails")>
    <InlineData("NS", "", "tbpagDalvezoSpecific", "loUsrDalveZoDet")>
    <InlineData("UAT", "", "tbpagStkHoldPg", "loUsrStockHolding")>
    <InlineData("", "Journal", "tabpageVELNEDEXDetails", "loUsrJVDetails")>
    Public Sub HiddenTabShowsForItsEntity(entity As String, transaction As String, page As String, tab As String)
        Dim legal = CType(Setting("gstrlegal").GetValue(Nothing), String())
        legal(16) = entity
        Setting("gstrtranstype").SetValue(Nothing, transaction)
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen As Form = Nothing
        Try
            screen = OpenFromMenu(menu, "MastInfo", shown)
            Dim pages = {"tabpageNORBENODetails", "tabpageUTIDetails", "tbpagDalvezoSpecific", "tbpagStkHoldPg", "tabpageVELNEDEXDetails"}
            For Each name In pages
                Assert.Equal(name = page, Member(Of DevExpress.XtraTab.XtraTabPage)(screen, name).PageVisible)
            Next
            Assert.Same(Member(Of Control)(screen, page), Member(Of Control)(screen, tab).Parent)
        Finally
            Close(screen, menu)
            legal(16) = ""
            Setting("gstrtranstype").SetValue(Nothing, "")
        End Try
    End Sub

    ''' <summary>A client's fields on the other tabs that show (CDSL, NSDL, KRA, FATCA, and for a journal transaction
    ''' of the NS entity the JV and Dalvezo tabs), filled as it is changed, are kept by the save (Ctrl+S) and shown again
    ''' when the client is found (Ctrl+E).</summary>
    <Fact>
    Public Sub OtherTabsFieldsAreSavedAndFoundAgain()
        Dim tabFields = {("loUsrCDSLDetails", "ctxtcdslforeignzip"), ("loUsrNSDLDetails", "ctxtnsdlaltemailid"),
                         ("loUsrKRADetails", "ctxtfhkraposcode"), ("loUsrFATCADet", "ctxtFatcaSHPlaceofBirth"),
                         ("loUsrDalveZoDet", "cTxtRgOtherSubBrok"), ("loUsrJVDetails", "ntxtJrgjvAmt")}
        Dim legal = CType(Setting("gstrlegal").GetValue(Nothing), String())
        legal(16) = "NS"
        Setting("gstrtranstype").SetValue(Nothing, "Journal")
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen As Form = Nothing
        Try
            screen = OpenFromMenu(menu, "MastInfo", shown)
            Assert.Equal({"Client T22TAB Saved Successfully"}, EnterNewClient(screen, "T22TAB"))
            Press(screen, Keys.Control Or Keys.E, "T22TAB")
            For Each tf In tabFields
                Field(screen, tf.Item1, tf.Item2).Text = "V " & tf.Item2
            Next
            Assert.Equal({"Client T22TAB Saved Successfully"}, Press(screen, Keys.Control Or Keys.S))
            Press(screen, Keys.Control Or Keys.N)
            Press(screen, Keys.Escape)
            Assert.Equal("", Field(screen, "loUsrDalveZoDet", "cTxtRgOtherSubBrok").Text)
            Press(screen, Keys.Control Or Keys.E, "T22TAB")
            For Each tf In tabFields
                Assert.Equal("V " & tf.Item2, Field(screen, tf.Item1, tf.Item2).Text)
            Next
            Assert.Equal("NB22", Field(screen, "loUsrNSDLDetails", "ctxtnsdlbranch").Text)
        Finally
            Close(screen, menu)
            legal(16) = ""
            Setting("gstrtranstype").SetValue(Nothing, "")
            DeleteTestClients()
            Program.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_Execute", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).
                Invoke(Nothing, {"delete from tblclmasttabfields where cclientcode like 'T22%'"})
        End Try
    End Sub

    ''' <summary>On a Branch login (through the service's host) a client saved with a field on another tab is found
    ''' again through the browse list (Ctrl+E): its record and its tabs' fields come as the rows of the service's
    ''' cursor call (ExecuteProcedureTemp).</summary>
    <Fact>
    Public Sub BranchLoginFindsTheSavedClientWithItsTabs()
        Dim loginType = Program.GetType("WindowsApplication1.generalmodule").GetField("gLoginType")
        Using loHost = BranchLoginTests.StartedHost()
            Dim menu As WindowsApplication1.frmMenu = Nothing
            Dim screen As Form = Nothing
            Try
                Using login As New WindowsApplication1.frmLogin()
                    Dim ok As Boolean
                    LoginTests.Answering(Sub()
                                             ok = login.OnLoginLoad()
                                             loginType.SetValue(Nothing, 1)
                                             ok = ok AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate()
                                         End Sub)
                    Assert.True(ok)
                End Using
                menu = New WindowsApplication1.frmMenu()
                Dim shown As List(Of String) = Nothing
                screen = OpenFromMenu(menu, "MastInfo", shown)
                Assert.Equal({"Client T22BRF Saved Successfully"}, EnterNewClient(screen, "T22BRF"))
                Assert.Equal({"Browse : Client Master"}, Press(screen, Keys.Control Or Keys.E, "T22BRF"))
                Assert.Equal("MEERA IYER", Member(Of Control)(screen, "ctxtclientname").Text)
                Field(screen, "loUsrKRADetails", "ctxtfhkraposcode").Text = "POS22"
                Assert.Equal({"Client T22BRF Saved Successfully"}, Press(screen, Keys.Control Or Keys.S))
                Press(screen, Keys.Control Or Keys.N)
                Press(screen, Keys.Escape)
                Press(screen, Keys.Control Or Keys.E, "T22BRF")
                Assert.Equal("T22BRF", Member(Of Control)(screen, "ctxtClientCode").Text)
                Assert.Equal("POS22", Field(screen, "loUsrKRADetails", "ctxtfhkraposcode").Text)
            Finally
                If menu IsNot Nothing Then Close(screen, menu)
                loginType.SetValue(Nothing, 0)
                If Not loHost.HasExited Then loHost.Kill() : loHost.WaitForExit()
                DeleteTestClients()
            End Try
        End Using
    End Sub

    ''' <summary>The FATCA tab's look-ups fill their lists as the tab comes up: status and entity (UsrFATCADet.9) from the
    ''' code lists (cfmaster), the status showing its code and keeping its description, the entity its description;
    ''' exchange and FFI flag (UsrFATCADet.3) from their reporting lists.</summary>
    <Fact>
    Public Sub FatcaTabLooksUpStatusAndEntity()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Try
            LoginTests.Answering(Sub()
                                     Member(Of DevExpress.XtraTab.XtraTabControl)(screen, "TabControl").SelectedTabPage = Member(Of DevExpress.XtraTab.XtraTabPage)(screen, "tbpagFatcaDetails")
                                     Application.DoEvents()
                                 End Sub)
            Dim status = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrFATCADet", "leFatcaStatus")
            Dim rows = CType(status.Properties.DataSource, DataView)
            Assert.Equal({"US", "NUS"}, rows.Cast(Of DataRowView)().Select(Function(r) r("CODE1").ToString()))
            Assert.Equal(("CODE1", "DESC1"), (status.Properties.DisplayMember, status.Properties.ValueMember))
            Dim entity = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrFATCADet", "leFatcaEntity")
            Assert.Equal(2, CType(entity.Properties.DataSource, DataView).Count)
            entity.EditValue = "Non Financial Entity"
            Assert.Equal("Non Financial Entity", entity.Text)
            ' The exchange list (UsrFATCADet.3) keeps the code and shows it with its description.
            Dim exchange = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrFATCADet", "leFatcaExchangeList")
            exchange.EditValue = "BSE"
            Assert.Equal("BSE-Bombay Stock Exchange", exchange.Text)
            Assert.Equal(2, CType(Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrFATCADet", "leFatcaFFIFlag").Properties.DataSource, DataView).Count)
        Finally
            Close(screen, menu)
        End Try
    End Sub
End Class

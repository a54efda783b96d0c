Imports System.Windows.Forms
Imports Xunit

' The NORBENO (IDBI) masters as frmMenu opens them for the seeded user after the HO login,
' driven through their own toolbars against the local database (db/start.sh, db/127_idbi_norbeno.sql); the steps
' are OtherMastersTests' (menu item, toolbar buttons, browse pick, message answers). Needs an X display.
Public Class IdbiMastersTests
    Private Shared Function Rows(sql As String) As DataTable
        Return OtherMastersTests.Rows(sql)
    End Function

    ''' <summary>
    ''' One master through its toolbar: Exit closes it; then add two records and save
    ''' each, find the first again with Browse (and Search), change its name and save, delete the second.
    ''' </summary>
    <Theory>
    <InlineData("mnuidbiagentcategory", "frmidbiagentcatagmast", "ctxtAgentCatgCode", "ctxtAgentCatgName", "tblnorbenoagentcatg", "cagentcatgcode", "cagentcatgname", "AC1", "AC2", "Retail", "Corporate", "Retailers")>
    <InlineData("mnuidbisourcebank", "frmIdbibankmast", "ctxtBankCode", "ctxtBankName", "tblidbibank", "cbankcode", "cbankname", "SB1", "SB2", "Canara", "Syndicate", "CanaraBank")>
    <InlineData("mnuNorbenoCity", "frmidbicitymast", "ctxtNORBENOCityCode", "ctxtNORBENOCityName", "tblnorbenocity", "ccitycode", "ccityname", "PUN", "NSK", "Pune", "Nashik", "Poona", "leNORBENORegionCode=WR")>
    <InlineData("mnuNorbenoProfile", "frmidbiprofilemast", "ctxtProfileID", "ctxtProfileName", "tblidbiprofile", "cprofileid", "cprofilename", "P1", "P2", "Salaried", "Business", "Salary")>
    <InlineData("mnuidbisourcebranch", "frmidbisourcebrmast", "ctxtSbrCode", "ctxtSbrname", "tblidbisourcebr", "csbrcode", "csbrname", "BR1", "BR2", "Panaji", "Margao", "Mapusa", "leRegionCode=WR;leCityCode=PNJ;leCityMast=PNJ;leStateMast=GA;ctxtAddress1=Church Square;ctxtPinCode=403001;ctxtCountry=India")>
    <InlineData("mnuNorbenoDST", "frmidbidstmast", "ctxtDSTCode", "ctxtDSTName", "tblidbidst", "cdstcode", "cdstname", "DS1", "DS2", "Kamat", "Naik", "Kamath", "leBranchCode=SBR;leRegionCode=WR;leCityCode=PNJ;leCityMast=PNJ;leStateMast=GA;ctxtAddress1=Miramar;ctxtPinCode=403001;ctxtCountry=India;ctxtMobileNumber=9822000000")>
    <InlineData("mnuNorbenoTeamleaderdst", "frmidbiteamleaderdstmast", "ctxtTeamleaderagentcode", "ctxtTeamleaderagentname", "tblidbiteamleaderdst", "cteamleaderdstcode", "cteamleaderdstname", "TL1", "TL2", "Fernandes", "Dsouza", "Fernandez", "leBranchCode=SBR;leRegionCode=WR;leCityCode=PNJ;leCityMast=PNJ;leStateMast=GA;leAgentCode=RET;ctxtAddress1=Altinho;ctxtPinCode=403001;ctxtCountry=India;ctxtPanNumber=ABCPF1234K;ctxtBankName=Canara")>
    <InlineData("mnuNorbenoICMSDst", "frmidbiicmsdstmast", "ctxtICMSDSTCode", "ctxtICMSDSTName", "tblidbiicmsdst", "cicmsdstcode", "cicmsdstname", "IC1", "IC2", "Gomes", "Pereira", "Gomez", "leBranchCode=SBR;leRegionCode=WR;leTeamLeaderDSTCode=TLS;leCityCode=PNJ;leCityMast=PNJ;leStateMast=GA;leAgentCategoryCode=RET;ctxtAddress1=Fontainhas;ctxtPinCode=403001;ctxtCountry=India")>
    <InlineData("mnuNorbenoDealer", "frmidbidealermast", "ctxtDealerCode", "ctxtDealerName", "tblidbidealer", "cdealercode", "cdealername", "DL1", "DL2", "Shetye", "Kamat", "Shetty", "leRegionCode=WR;leBranchCode=SBR;leTeamLeaderId=TLA;leFranchiseeID=FRS;leAgentCode=RET;leCityMast=PNJ;leStateMast=GA;ctxtAddress1=Mala;ctxtPinCode=403001;ctxtCountry=India;ctxtPanNumber=ABCPS1234K")>
    <InlineData("mnuNorbenoTeamLeaderAgent", "frmidbiteamleaderagentmast", "ctxtTeamleaderagentcode", "ctxtTeamleaderagentname", "tblidbiteamleaderagent", "cteamleaderagentcode", "cteamleaderagentname", "TA1", "TA2", "Rodrigues", "Colaco", "Rodrigo", "leBranchCode=SBR;leRegionCode=WR;leCityCode=PNJ;leCityMast=PNJ;leStateMast=GA;leAgentCode=RET;ctxtAddress1=Campal;ctxtPinCode=403001;ctxtCountry=India;ctxtPanNumber=ABCPR1234K")>
    <InlineData("mnuNorbenoDSA", "frmidbidsamast", "ctxtDSACode", "ctxtDSAName", "tblidbidsa", "cdsacode", "cdsaname", "DA1", "DA2", "Prabhu", "Borkar", "Prabhudesai", "leRegionCode=WR;leBranchCode=SBR;leCityMast=PNJ;leStateMast=GA;ctxtAddress1=Ponda;ctxtPinCode=403401;ctxtCountry=India")>
    <InlineData("mnuNorbenoAgent", "frmidbiagentmast", "ctxtAgentCode", "ctxtAgentName", "tblidbiagent", "cagentcode", "cagentname", "AG1", "AG2", "Naik", "Gaonkar", "Nayak", "leRegionCode=WR;leCityCode=PNJ;leBranchCode=SBR;leTeamLeaderDSTCode=TLA;leAgentCategoryCode=RET;leCityMast=PNJ;leStateMast=GA;ctxtAddress1=Porvorim;ctxtPinCode=403521;ctxtCountry=India;ctxtPANNumber=ABCPN1234K")>
    <InlineData("mnuNorbenoFranchisee", "frmidbifranchiseemast", "ctxtFranchiseeCode", "ctxtFranchiseeName", "tblidbifranchisee", "cfranchiseecode", "cfranchiseename", "FR1", "FR2", "Dessai", "Sawant", "Desai", "leRegionCode=WR;leBranchCode=SBR;leCityMast=PNJ;leStateMast=GA;ctxtAddress1=Calangute;ctxtPinCode=403516;ctxtCountry=India")>
    <InlineData("mnuidbisourcebankbranch", "frmidbisourcebkbrmast", "ctxtSbkbrCode", "ctxtSbkbrname", "tblidbisourcebkbr", "csbkbrcode", "csbkbrname", "BB1", "BB2", "Mapusa", "Vasco", "Mapuca", "leRegionCode=WR;leCityCode=PNJ;leBankCode=SBK;leCityMast=PNJ;leStateMast=GA;ctxtAddress1=Market;ctxtPincode=403507;ctxtCountry=India")>
    <InlineData("mnuNorbenoState", "frmNORBENOStateMast", "ctxtStateCode", "ctxtStateName", "tblnorbenostate", "cstatecode", "cstatename", "MH", "GJ", "Maharashtra", "Gujarat", "Mumbai")>
    Public Sub MasterAddsFindsModifiesAndDeletesThroughItsToolbar(item As String, screenName As String, codeBox As String, nameBox As String, table As String,
                                                                 codeColumn As String, nameColumn As String, first As String, second As String,
                                                                 firstText As String, secondText As String, changedText As String,
                                                                 Optional choice As String = Nothing)
        Dim opened = OtherMastersTests.Opened(item, screenName)
        Try
            Dim asked = OtherMastersTests.Click(opened.Screen, "Exit")
            Assert.True(opened.Screen.IsDisposed, String.Join("|", asked))
        Finally
            OtherMastersTests.Leave(opened)
        End Try

        opened = OtherMastersTests.Opened(item, screenName)
        Dim screen = opened.Screen
        Try
            For Each row In {(first, firstText), (second, secondText)}
                OtherMastersTests.Click(screen, "Add")
                OtherMastersTests.Type(screen, codeBox, row.Item1)
                OtherMastersTests.Type(screen, nameBox, row.Item2)
                For Each pick In If(choice, "").Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
                    CType(OtherMastersTests.Member(screen, pick.Split("="c)(0)), DevExpress.XtraEditors.BaseEdit).EditValue = pick.Split("="c)(1)
                Next
                Dim saved = OtherMastersTests.Click(screen, "Save")
                Assert.True(saved.Contains("Record Saved Successfully"), String.Join("|", saved))
            Next
            Dim stored = Rows($"select {nameColumn} from {table} where {codeColumn} in ('{first}', '{second}') order by {codeColumn} = '{second}'")
            Assert.Equal({firstText, secondText}, stored.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))

            Dim found = OtherMastersTests.Click(screen, "Browse", pick:=first)
            Assert.True(first = CStr(OtherMastersTests.Member(screen, codeBox).Text), String.Join("|", found))
            Assert.Equal(firstText, CStr(OtherMastersTests.Member(screen, nameBox).Text))

            OtherMastersTests.Click(screen, "Edit")
            OtherMastersTests.Type(screen, nameBox, changedText)
            Dim updated = OtherMastersTests.Click(screen, "Save")
            Assert.True(updated.Contains("Record Updated Successfully"), String.Join("|", updated))
            Assert.Equal(changedText, CStr(Rows($"select {nameColumn} from {table} where {codeColumn} = '{first}'").Rows(0)(0)))
            ' Where the toolbar offers Excel, the export window lists the master with the changed name.
            If OtherMastersTests.HasButton(screen, "Excel") Then Assert.Contains(changedText, OtherMastersTests.Click(screen, "Excel"))
            ' Where the toolbar offers Search, its Find window finds the first by its code while the second shows.
            If OtherMastersTests.HasButton(screen, "Search") Then
                OtherMastersTests.Click(screen, "Browse", pick:=second)
                Dim searched = OtherMastersTests.Click(screen, "Search", pick:=first)
                Assert.True(changedText = CStr(OtherMastersTests.Member(screen, nameBox).Text), String.Join("|", searched))
            End If

            OtherMastersTests.Click(screen, "Browse", pick:=second)
            OtherMastersTests.Click(screen, "Delete")
            Assert.Equal(0, Rows($"select 1 from {table} where {codeColumn} = '{second}'").Rows.Count)
            Assert.Equal(1, Rows($"select 1 from {table} where {codeColumn} = '{first}'").Rows.Count)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>An ICMS DST saved without a team leader shows when Browse picks it, so Delete removes that one
    ''' and not the one shown before it.</summary>
    <Fact>
    Public Sub IcmsDstWithoutTeamLeaderShowsAndDeletes()
        Dim opened = OtherMastersTests.Opened("mnuNorbenoICMSDst", "frmidbiicmsdstmast")
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Rows("delete from tblidbiicmsdst where cicmsdstcode in (:a, :b)", "IC5", "IC6")
            For Each row In {("IC5", "Lobo", "leTeamLeaderDSTCode=TLS"), ("IC6", "Mascarenhas", "")}
                OtherMastersTests.Click(screen, "Add")
                OtherMastersTests.Type(screen, "ctxtICMSDSTCode", row.Item1)
                OtherMastersTests.Type(screen, "ctxtICMSDSTName", row.Item2)
                For Each pick In ("leBranchCode=SBR;leRegionCode=WR;leCityCode=PNJ;leAgentCategoryCode=RET;" & row.Item3).Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
                    CType(OtherMastersTests.Member(screen, pick.Split("="c)(0)), DevExpress.XtraEditors.BaseEdit).EditValue = pick.Split("="c)(1)
                Next
                Dim saved = OtherMastersTests.Click(screen, "Save")
                Assert.True(saved.Contains("Record Saved Successfully"), String.Join("|", saved))
            Next
            OtherMastersTests.Click(screen, "Browse", pick:="IC5")
            OtherMastersTests.Click(screen, "Browse", pick:="IC6")
            Assert.Equal("IC6", CStr(OtherMastersTests.Member(screen, "ctxtICMSDSTCode").Text))
            OtherMastersTests.Click(screen, "Delete")
            Assert.Equal(0, Rows("select 1 from tblidbiicmsdst where cicmsdstcode = 'IC6'").Rows.Count)
            Assert.Equal(1, Rows("select 1 from tblidbiicmsdst where cicmsdstcode = 'IC5'").Rows.Count)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' A No at a master's save prompt (and, where the screen takes Escape, a No at the clear prompt that Escape
    ''' asks) keeps the entry's mode, so the next Save with Yes still adds it (the mode was lost to "X" or taken for a change).
    ''' </summary>
    <Theory>
    <InlineData("mnuNorbenoCity", "frmidbicitymast", "ctxtNORBENOCityCode", "ctxtNORBENOCityName", "tblnorbenocity", "ccitycode", "NOC", "Vasco", True, "leNORBENORegionCode=WR")>
    <InlineData("mnuNorbenoDSA", "frmidbidsamast", "ctxtDSACode", "ctxtDSAName", "tblidbidsa", "cdsacode", "NOA", "Kerkar", False, "leRegionCode=WR;leBranchCode=SBR;leCityMast=PNJ;leStateMast=GA;ctxtAddress1=Ponda;ctxtPinCode=403401;ctxtCountry=India")>
    <InlineData("mnuNorbenoAgent", "frmidbiagentmast", "ctxtAgentCode", "ctxtAgentName", "tblidbiagent", "cagentcode", "NOG", "Kerkar", False, "leRegionCode=WR;leCityCode=PNJ;leBranchCode=SBR;leTeamLeaderDSTCode=TLA;leAgentCategoryCode=RET;leCityMast=PNJ;leStateMast=GA;ctxtAddress1=Porvorim;ctxtPinCode=403521;ctxtCountry=India;ctxtPANNumber=ABCPK1234K")>
    <InlineData("mnuNorbenoDealer", "frmidbidealermast", "ctxtDealerCode", "ctxtDealerName", "tblidbidealer", "cdealercode", "NOD", "Kerkar", True, "leRegionCode=WR;leBranchCode=SBR;leTeamLeaderId=TLA;leFranchiseeID=FRS;leAgentCode=RET;leCityMast=PNJ;leStateMast=GA;ctxtAddress1=Mala;ctxtPinCode=403001;ctxtCountry=India;ctxtPanNumber=ABCPK1234K")>
    <InlineData("mnuNorbenoDST", "frmidbidstmast", "ctxtDSTCode", "ctxtDSTName", "tblidbidst", "cdstcode", "NOT", "Kerkar", True, "leBranchCode=SBR;leRegionCode=WR;leCityCode=PNJ;leCityMast=PNJ;leStateMast=GA;ctxtAddress1=Miramar;ctxtPinCode=403001;ctxtCountry=India;ctxtMobileNumber=9822000000")>
    <InlineData("mnuNorbenoFranchisee", "frmidbifranchiseemast", "ctxtFranchiseeCode", "ctxtFranchiseeName", "tblidbifranchisee", "cfranchiseecode", "FRN", "Noronha", False, "leRegionCode=WR;leBranchCode=SBR;leCityMast=PNJ;leStateMast=GA;ctxtAddress1=Calangute;ctxtPinCode=403516;ctxtCountry=India")>
    <InlineData("mnuNorbenoTeamleaderdst", "frmidbiteamleaderdstmast", "ctxtTeamleaderagentcode", "ctxtTeamleaderagentname", "tblidbiteamleaderdst", "cteamleaderdstcode", "TLN", "Noronha", False, "leBranchCode=SBR;leRegionCode=WR;leCityCode=PNJ;leCityMast=PNJ;leStateMast=GA;leAgentCode=RET;ctxtAddress1=Altinho;ctxtPinCode=403001;ctxtCountry=India;ctxtPanNumber=ABCPN1234K;ctxtBankName=Canara")>
    <InlineData("mnuNorbenoICMSDst", "frmidbiicmsdstmast", "ctxtICMSDSTCode", "ctxtICMSDSTName", "tblidbiicmsdst", "cicmsdstcode", "ICN", "Noronha", False, "leBranchCode=SBR;leRegionCode=WR;leTeamLeaderDSTCode=TLS;leCityCode=PNJ;leCityMast=PNJ;leStateMast=GA;leAgentCategoryCode=RET;ctxtAddress1=Fontainhas;ctxtPinCode=403001;ctxtCountry=India")>
    <InlineData("mnuNorbenoTeamLeaderAgent", "frmidbiteamleaderagentmast", "ctxtTeamleaderagentcode", "ctxtTeamleaderagentname", "tblidbiteamleaderagent", "cteamleaderagentcode", "TAN", "Noronha", False, "leBranchCode=SBR;leRegionCode=WR;leCityCode=PNJ;leCityMast=PNJ;leStateMast=GA;leAgentCode=RET;ctxtAddress1=Campal;ctxtPinCode=403001;ctxtCountry=India;ctxtPanNumber=ABCPN1234K")>
    <InlineData("mnuidbisourcebranch", "frmidbisourcebrmast", "ctxtSbrCode", "ctxtSbrname", "tblidbisourcebr", "csbrcode", "BRN", "Ponda", False, "leRegionCode=WR;leCityCode=PNJ;leCityMast=PNJ;leStateMast=GA;ctxtAddress1=Church Square;ctxtPinCode=403001;ctxtCountry=India")>
    Public Sub NoAtThePromptKeepsTheEntryForTheNextSave(item As String, screenName As String, codeBox As String, nameBox As String, table As String,
                                                        codeColumn As String, code As String, name As String, escape As Boolean, choice As String)
        Dim opened = OtherMastersTests.Opened(item, screenName)
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Rows($"delete from {table} where {codeColumn} = :a", code)
            OtherMastersTests.Click(screen, "Add")
            OtherMastersTests.Type(screen, codeBox, code)
            OtherMastersTests.Type(screen, nameBox, name)
            For Each pick In choice.Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
                CType(OtherMastersTests.Member(screen, pick.Split("="c)(0)), DevExpress.XtraEditors.BaseEdit).EditValue = pick.Split("="c)(1)
            Next
            If escape Then
                ' Escape typed in the name box, as in SourceBankBranchEscapeDropsAnEntry; No keeps the entry.
                Dim box = CType(OtherMastersTests.Member(screen, nameBox), Control)
                Dim esc = Message.Create(box.Handle, &H102, New IntPtr(27), IntPtr.Zero)
                Assert.Equal({"Clear Form Details"}, OtherMastersTests.Doing(Sub() GetType(Control).GetMethod("ProcessKeyMessage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {esc}), DialogResult.No))
            End If
            OtherMastersTests.Click(screen, "Save", DialogResult.No)
            Dim saved = OtherMastersTests.Click(screen, "Save")
            Assert.True(saved.Contains("Record Saved Successfully"), String.Join("|", saved))
            Assert.Equal(1, Rows($"select 1 from {table} where {codeColumn} = '{code}'").Rows.Count)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' The region master through its toolbar: add two regions and save each, pick the first in the grid of regions,
    ''' rename it and save, pick the second and delete it, exit.
    ''' </summary>
    <Fact>
    Public Sub RegionMasterAddsChangesAndDeletesThroughItsToolbarAndGrid()
        Dim opened = OtherMastersTests.Opened("mnuNorbenoRegion", "frmNORBENORegionMast")
        Dim screen = opened.Screen
        Dim grid As DevExpress.XtraGrid.Views.Grid.GridView = OtherMastersTests.Member(screen, "grVwmaindata")
        Dim pick = Sub(code As String) grid.FocusedRowHandle = Enumerable.Range(0, grid.RowCount).First(Function(r) CStr(grid.GetRowCellValue(r, "regioncode")) = code)
        Try
            For Each row In {("ER", "EASTERN"), ("CR", "CENTRAL")}
                OtherMastersTests.Click(screen, "Add")
                OtherMastersTests.Type(screen, "cTxtRegionCode", row.Item1)
                OtherMastersTests.Type(screen, "cTxtRegionName", row.Item2)
                Assert.Contains("Record Saved Successfully", OtherMastersTests.Click(screen, "Save"))
            Next
            pick("ER")
            Assert.Equal("EASTERN", CStr(OtherMastersTests.Member(screen, "cTxtRegionName").Text))
            OtherMastersTests.Click(screen, "Edit")
            OtherMastersTests.Type(screen, "cTxtRegionName", "EAST")
            Assert.Contains("Record Updated Successfully", OtherMastersTests.Click(screen, "Save"))
            Assert.Equal("EAST", CStr(Rows("select cregionname from tblidbiregion where cregioncode = 'ER'").Rows(0)(0)))

            pick("CR")
            OtherMastersTests.Click(screen, "Delete")
            Assert.Equal(0, Rows("select 1 from tblidbiregion where cregioncode = 'CR'").Rows.Count)
            OtherMastersTests.Click(screen, "Exit")
            Assert.True(screen.IsDisposed AndAlso opened.Button.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' The bank master's code checks as the user leaves the code box on a new record: an empty code, then a code
    ''' that is there already, each shows the screen's own message.
    ''' </summary>
    <Fact>
    Public Sub EmptyOrExistingCodeShowsTheScreensOwnMessage()
        Dim opened = OtherMastersTests.Opened("mnuidbisourcebank", "frmIdbibankmast")
        Dim screen = opened.Screen
        Dim nameBox = CType(OtherMastersTests.Member(screen, "ctxtBankName"), Control)
        Dim codeBox = CType(OtherMastersTests.Member(screen, "ctxtBankCode"), Control)
        Try
            OtherMastersTests.Click(screen, "Add")
            Assert.Equal("Code Cannot be Blank", OtherMastersTests.Doing(Sub() nameBox.Focus(), DialogResult.OK).First())

            OtherMastersTests.Type(screen, "ctxtBankCode", "IDB")
            OtherMastersTests.Type(screen, "ctxtBankName", "Idbi")
            OtherMastersTests.Click(screen, "Save")
            OtherMastersTests.Click(screen, "Add")
            OtherMastersTests.Doing(Sub() codeBox.Focus(), DialogResult.OK)
            OtherMastersTests.Type(screen, "ctxtBankCode", "IDB")
            Assert.Equal("Code Already Exist", OtherMastersTests.Doing(Sub() nameBox.Focus(), DialogResult.OK).First())
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>A region code typed into the city master's look-up, entered with Tab from the name box
    ''' (no value, its NullText " "), is taken: its name fills and the city is saved with it.</summary>
    <Fact>
    Public Sub CityMasterTakesARegionCodeTypedAfterTab()
        Dim opened = OtherMastersTests.Opened("mnuNorbenoCity", "frmidbicitymast")
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Click(screen, "Add")
            OtherMastersTests.Type(screen, "ctxtNORBENOCityCode", "MRG")
            Dim name As DevExpress.XtraEditors.TextEdit = OtherMastersTests.Member(screen, "ctxtNORBENOCityName")
            Dim region As DevExpress.XtraEditors.LookUpEdit = OtherMastersTests.Member(screen, "leNORBENORegionCode")
            OtherMastersTests.ClickIn(name.MaskBox)
            Dim shown = OtherMastersTests.Doing(Sub()
                                                    OtherMastersTests.TypeAndTab(name.MaskBox, "MARGAO")
                                                    OtherMastersTests.TypeAndTab(region.MaskBox, "NR")
                                                End Sub, DialogResult.OK)
            Assert.True(shown.Count = 0, String.Join("|", shown))
            Assert.Equal("NORTH REGION", CStr(OtherMastersTests.Member(screen, "ctxtNORBENORegionName").Text))
            Assert.Contains("Record Saved Successfully", OtherMastersTests.Click(screen, "Save"))
            Assert.Equal("NR", CStr(Rows("select cregioncode from tblnorbenocity where ccitycode = 'MRG'").Rows(0)(0)))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Escape in the source bank branch master's Add drops the entry typed: its fields close and the first branch shows.</summary>
    <Fact>
    Public Sub SourceBankBranchEscapeDropsAnEntry()
        Dim opened = OtherMastersTests.Opened("mnuidbisourcebankbranch", "frmidbisourcebkbrmast")
        Dim screen = opened.Screen
        Dim code = CType(OtherMastersTests.Member(screen, "ctxtSbkbrCode"), Control)
        Try
            OtherMastersTests.Click(screen, "Add")
            OtherMastersTests.Type(screen, "ctxtSbkbrCode", "ESC1")
            ' Escape typed in the code box: the screen's key preview sees it before the box does.
            Dim escape = Message.Create(code.Handle, &H102, New IntPtr(27), IntPtr.Zero)
            Assert.Empty(OtherMastersTests.Doing(Sub() GetType(Control).GetMethod("ProcessKeyMessage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(code, {escape})))
            Assert.False(code.Enabled)
            Assert.NotEqual("ESC1", code.Text)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>The DST master's toolbar runs past its window's edge: each of its eight items, Exit in the row the bar wraps
    ''' into, is what the window shows at that item's place (not its first group), and a click on Exit closes it.</summary>
    <Fact>
    Public Sub DstMasterShowsEveryToolbarItemAndExitCloses()
        Dim opened = OtherMastersTests.Opened("mnuNorbenoDST", "frmidbidstmast")
        Dim screen = opened.Screen
        Try
            Dim dock = screen.Controls.OfType(Of DevExpress.XtraBars.BarDockControl)().Single(Function(d) d.Dock = DockStyle.Top)
            Dim items = dock.Controls.OfType(Of ToolStrip)().SelectMany(Function(t) t.Items.Cast(Of ToolStripItem)().Select(Function(i) (Strip:=t, Item:=i))).ToList()
            Assert.Equal(8, items.Count)
            For Each i In items
                Dim at = New Drawing.Point(dock.Left + i.Strip.Left + i.Item.Bounds.Left + i.Item.Width \ 2, dock.Top + i.Strip.Top + i.Item.Bounds.Top + i.Item.Height \ 2)
                Assert.Same(dock, screen.GetChildAtPoint(at))
            Next
            Assert.Equal({"Do You Want To Exit"}, OtherMastersTests.Doing(Sub() items.Single(Function(i) i.Item.Text.Replace("&", "") = "Exit").Item.PerformClick()))
            Assert.True(screen.IsDisposed)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>On a Branch login the state master adds, finds and deletes a state through the service's host.</summary>
    <Fact>
    Public Sub BranchLoginSavesFindsAndDeletesThroughTheService()
        Using host = BranchLoginTests.StartedHost()
            Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
            Try
                opened = OtherMastersTests.Opened("mnuNorbenoState", "frmNORBENOStateMast", branch:=True)
                Dim screen = opened.Screen
                OtherMastersTests.Click(screen, "Add")
                OtherMastersTests.Type(screen, "ctxtStateCode", "KA")
                OtherMastersTests.Type(screen, "ctxtStateName", "Karnataka")
                Assert.Contains("Record Saved Successfully", OtherMastersTests.Click(screen, "Save"))
                Assert.Equal("Karnataka", CStr(Rows("select cstatename from tblnorbenostate where cstatecode = 'KA'").Rows(0)(0)))

                OtherMastersTests.Click(screen, "Browse", pick:="KA")
                Assert.Equal("Karnataka", CStr(OtherMastersTests.Member(screen, "ctxtStateName").Text))
                OtherMastersTests.Click(screen, "Delete")
                Assert.Equal(0, Rows("select 1 from tblnorbenostate where cstatecode = 'KA'").Rows.Count)
            Finally
                GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If opened.Screen IsNot Nothing Then OtherMastersTests.Leave(opened)
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub
End Class

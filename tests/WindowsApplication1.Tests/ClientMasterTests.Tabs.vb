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
        End Try
    End Sub

    ''' <summary>A General Info field typed into a found client (Ctrl+E) is kept by the time Save (Ctrl+S) tells the
    ''' client is saved, as its main fields are, and finding it again shows it.</summary>
    <Fact>
    Public Sub ChangedGeneralInfoFieldIsKeptAsSaveSaysSo()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Try
            Assert.Equal({"Client T22CTY Saved Successfully"}, EnterNewClient(screen, "T22CTY"))
            Press(screen, Keys.Control Or Keys.E, "T22CTY")
            Dim city = Field(Of DevExpress.XtraEditors.TextEdit)(screen, "loUsrGenInfo", "ctxtGencorrecity")
            OtherMastersTests.ClickIn(city.MaskBox)
            OtherMastersTests.TypeAndTab(city.MaskBox, "PUNECITY")
            ' The city kept as the message shows, read in the tick that answers it, before it is answered (the user reads
            ' it with psql then).
            Dim kept As String = Nothing
            Assert.Equal({"Client T22CTY Saved Successfully"}, Press(screen, Keys.Control Or Keys.S, first:=Function(f)
                                                                                                               kept = OtherMastersTests.Rows("select max(cvalue) from tblclmasttabfields where cclientcode = :a and cfield = :b", "T22CTY", "ctxtGencorrecity").Rows(0)(0).ToString()
                                                                                                               Return False
                                                                                                           End Function))
            Assert.Equal("PUNECITY", kept)
            Press(screen, Keys.Control Or Keys.E, "T22CTY")
            Assert.Equal("PUNECITY", city.Text)
        Finally
            Close(screen, menu)
            DeleteTestClients()
        End Try
    End Sub

    ''' <summary>On a Branch login (through the service's host) a client saved with a field and a grid row on other tabs
    ''' is found again through the browse list (Ctrl+E): its record and its tabs' fields and rows come as the rows of
    ''' the service's cursor call (ExecuteProcedureTemp).</summary>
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
                AddRow(screen, "loUsrNSDLDetails", "grvwnsdlpoadet", "nsdlpoaname", "POA22")
                Assert.Equal({"Client T22BRF Saved Successfully"}, Press(screen, Keys.Control Or Keys.S))
                Press(screen, Keys.Control Or Keys.N)
                Press(screen, Keys.Escape)
                Press(screen, Keys.Control Or Keys.E, "T22BRF")
                Assert.Equal("T22BRF", Member(Of Control)(screen, "ctxtClientCode").Text)
                Assert.Equal("POS22", Field(screen, "loUsrKRADetails", "ctxtfhkraposcode").Text)
                Assert.Equal({"POA22"}, Rows(screen, "loUsrNSDLDetails", "grvwnsdlpoadet", "nsdlpoaname"))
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
    ''' exchange and FFI flag (UsrFATCADet.3) from their reporting lists, country of birth and corporate service
    ''' (UsrFATCADet.5) from the country and short code lists.</summary>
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
            ' Country of birth and corporate service (UsrFATCADet.5) list what is not withdrawn and keep the code.
            Dim country = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrFATCADet", "leFatcaCountryofBirth")
            Assert.Equal(2, CType(country.Properties.DataSource, DataView).Count)
            country.EditValue = "IN"
            Assert.Equal("India", country.Text)
            Assert.Equal(2, CType(Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrFATCADet", "leFatcaCorporateService").Properties.DataSource, DataView).Count)
        Finally
            Close(screen, menu)
        End Try
    End Sub

    ''' <summary>The special tab (UsrSpecDet, shown for the SYDALIA entity) frees the power of attorney holder's fields
    ''' while its flag is ticked and the suitability rating while the suitability check is (UsrSpecDet.4).</summary>
    <Fact>
    Public Sub SpecialTabFlagsFreeTheirFields()
        Dim legal = CType(Setting("gstrlegal").GetValue(Nothing), String())
        legal(16) = "SYDALIA"
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen As Form = Nothing
        Try
            screen = OpenFromMenu(menu, "MastInfo", shown)
            Dim poaName = Field(screen, "loUsrSpecDetails", "ctxtutipoaname")
            Dim rating = Field(screen, "loUsrSpecDetails", "spnedutisutabilityrating")
            Dim otherRelation = Field(screen, "loUsrSpecDetails", "ctxtutipoaOtherRelation")
            Field(screen, "loUsrSpecDetails", "ccboutipoarelation").Text = "Others"
            LoginTests.Answering(Sub() Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "loUsrSpecDetails", "chkutipoaflag").Checked = True)
            Assert.True(poaName.Enabled)
            Assert.True(otherRelation.Enabled)
            LoginTests.Answering(Sub() Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "loUsrSpecDetails", "chkutipoaflag").Checked = False)
            Assert.False(poaName.Enabled)
            Assert.False(otherRelation.Enabled)
            LoginTests.Answering(Sub() Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "loUsrSpecDetails", "chkutisuitabilitycheck").Checked = True)
            Assert.True(rating.Enabled)
            LoginTests.Answering(Sub() Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "loUsrSpecDetails", "chkutisuitabilitycheck").Checked = False)
            Assert.False(rating.Enabled)
        Finally
            Close(screen, menu)
            legal(16) = ""
        End Try
    End Sub

    ''' <summary>The NORBENO tab (shown for the NORBENO entity) names the agent, dealer, branch and franchisee of the code
    ''' the user gives as the user leaves its box (UsrNORBENODet.vb); an agent code that is a dealer's names no one.</summary>
    <Fact>
    Public Sub NorbenoTabNamesTheCodesGiven()
        Dim legal = CType(Setting("gstrlegal").GetValue(Nothing), String())
        legal(16) = "NORBENO"
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen As Form = Nothing
        Dim validating = GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim leave = Function(code As String, value As String, name As String) As String
                        Dim box = Field(Of DevExpress.XtraEditors.GridLookUpEdit)(screen, "loUsrNORBENODetails", code)
                        box.EditValue = value
                        Assert.Empty(LoginTests.Answering(Sub() validating.Invoke(box, {New System.ComponentModel.CancelEventArgs()})))
                        Return Field(screen, "loUsrNORBENODetails", name).Text
                    End Function
        ' The tab looks codes up once the company's details are read (SetCompanydetails, as the exports do).
        Dim companyName = Program.GetType("WindowsApplication1.generalmodule").GetField("gcCompanyName")
        Dim company = companyName.GetValue(Nothing)
        companyName.SetValue(Nothing, "CCM")
        Try
            screen = OpenFromMenu(menu, "MastInfo", shown)
            Assert.Equal("", leave("geAgentCode", "D22", "ctxtidbiagentname"))
            Assert.Equal("ASHA AGENCIES", leave("geAgentCode", "A22", "ctxtidbiagentname"))
            Assert.Equal("DEV DEALERS", leave("geDealerCode", "D22", "ctxtDealerName"))
            Assert.Equal("PUNE CAMP", leave("geAccessBranch", "B22", "ctxtAccessBranch"))
            Assert.Equal("FRANCHISE ONE", leave("geFranchiseeCode", "F22", "ctxtFranchiseeName"))
        Finally
            Close(screen, menu)
            legal(16) = ""
            companyName.SetValue(Nothing, company)
        End Try
    End Sub

    ''' <summary>The KRA tab (UsrKRADetails.15) copies the third holder's mobile number to the L&amp;D tab of an L&amp;D
    ''' account as the user leaves it with Tab, and frees the PAN exemption category only while no PAN copy is attached.</summary>
    <Fact>
    Public Sub KraTabCopiesTheMobileAndFollowsThePanCopy()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Dim validated = GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Try
            ' The mobile number's family flag (its AccessibleDescription, which the waiting family look-ups set) is
            ' blank here: the number is copied, then the flag's copy fails and shows its error, once; the focus goes on.
            ShowTab(screen, "tbpgkradetails")
            Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leAcType").EditValue = 1
            Dim mobile = Field(Of DevExpress.XtraEditors.TextEdit)(screen, "loUsrKRADetails", "ctxtthkramobile")
            OtherMastersTests.Doing(Sub() mobile.Focus())
            mobile.Text = "9800000033"
            ' A message that came again after each OK stops after a second, as its box is emptied.
            Dim emptying As New Timer With {.Interval = 2000}
            AddHandler emptying.Tick, Sub() mobile.Text = ""
            emptying.Start()
            shown = OtherMastersTests.Doing(Sub() GetType(Control).GetMethod("ProcessDialogKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(mobile.MaskBox, {Keys.Tab}), DialogResult.OK)
            emptying.Stop()
            Assert.Equal(1, shown.Count)
            Assert.False(mobile.ContainsFocus)
            Assert.Equal("9800000033", Field(screen, "loUsrLDDetails", "ctxtldthmobile").Text)
            Dim panCopy = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrKRADetails", "lefhkrapancopyattached")
            Dim category = Field(screen, "loUsrKRADetails", "lefhkrapancategory")
            panCopy.EditValue = "Yes"
            Assert.Empty(LoginTests.Answering(Sub() validated.Invoke(panCopy, {EventArgs.Empty})))
            Assert.False(category.Enabled)
            panCopy.EditValue = "No"
            Assert.Empty(LoginTests.Answering(Sub() validated.Invoke(panCopy, {EventArgs.Empty})))
            Assert.True(category.Enabled)
            Assert.Equal("Yes", Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrKRADetails", "lefhkrapanexempted").EditValue)
        Finally
            Close(screen, menu)
        End Try
    End Sub

    ''' <summary>Shows a tab of the client master as the user does (its controls' look-ups fill as they come up).</summary>
    Private Shared Sub ShowTab(screen As Form, page As String)
        LoginTests.Answering(Sub()
                                 Member(Of DevExpress.XtraTab.XtraTabControl)(screen, "TabControl").SelectedTabPage = Member(Of DevExpress.XtraTab.XtraTabPage)(screen, page)
                                 Application.DoEvents()
                             End Sub)
    End Sub

    ''' <summary>Leaves a box as the user does (its Validating, then its Validated), giving the messages shown.</summary>
    Private Shared Function Leave(box As Control) As List(Of String)
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Return OtherMastersTests.Doing(Sub()
                                           Dim e As New System.ComponentModel.CancelEventArgs()
                                           GetType(Control).GetMethod("OnValidating", flags).Invoke(box, {e})
                                           If Not e.Cancel Then GetType(Control).GetMethod("OnValidated", flags).Invoke(box, {EventArgs.Empty})
                                       End Sub)
    End Function

    ''' <summary>The KRA tab's first holder's look-ups (UsrKRADetails.3) list their lists as the tab comes up: the
    ''' occupation and nationality show the name and keep the code, the PAN copy and exemption lists their values. The
    ''' occupation chosen is copied, as the user leaves it (UsrKRADetails.16), to the L&amp;D, CDSL and NSDL tabs that
    ''' the account type names, each in its own terms; only others frees the other-occupation box.</summary>
    <Fact>
    Public Sub KraTabLooksUpItsListsAndCopiesTheOccupation()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Try
            ShowTab(screen, "tbpgkradetails")
            Dim occupation = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrKRADetails", "lefhkraoccupation")
            Assert.Equal(8, CType(occupation.Properties.DataSource, DataView).Count)
            Assert.Equal(("occname", "locccode"), (occupation.Properties.DisplayMember, occupation.Properties.ValueMember))
            Dim nationality = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrKRADetails", "lefhkranationality")
            nationality.EditValue = "01"
            Assert.Equal("INDIAN", nationality.Text)
            Assert.Equal({"Yes", "No"}, CType(Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrKRADetails", "lefhkrapancopyattached").Properties.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CStr(r("lic_type"))))
            Assert.Equal(3, CType(Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrKRADetails", "lefhkrapanexempted").Properties.DataSource, DataView).Count)
            Assert.Equal(2, CType(Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrKRADetails", "lefhkrapancategory").Properties.DataSource, DataView).Count)

            ' An account of all three kinds (L&D, CDSL and NSDL: 7) takes a businessman everywhere.
            Dim other = Field(screen, "loUsrKRADetails", "ctxtfhkraoccupationother")
            Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leAcType").EditValue = 7
            occupation.EditValue = "01"
            Assert.Equal("BUSINESSMAN", occupation.Text)
            Assert.Empty(Leave(occupation))
            Dim ldOccupation = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrLDDetails", "leldoccupation")
            Assert.Equal(("BUSINESS", False), (CStr(ldOccupation.EditValue), ldOccupation.Enabled))
            Assert.Equal(3, CInt(Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrCDSLDetails", "lecdsloccupation").EditValue))
            Assert.Equal(5, CInt(Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrNSDLDetails", "lensdloccupation").EditValue))
            Assert.False(other.Enabled)
            ' On a CDSL account (2), others frees the other-occupation box; agriculture, taken on the CDSL tab only,
            ' locks it again.
            Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leAcType").EditValue = 2
            occupation.EditValue = "08"
            Assert.Equal("OTHERS", occupation.Text)
            Assert.Empty(Leave(occupation))
            Assert.True(other.Enabled)
            occupation.EditValue = "04"
            Assert.Empty(Leave(occupation))
            Assert.Equal(7, CInt(Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrCDSLDetails", "lecdsloccupation").EditValue))
            Assert.Equal("BUSINESS", CStr(ldOccupation.EditValue))
            Assert.Equal(5, CInt(Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrNSDLDetails", "lensdloccupation").EditValue))
            Assert.False(other.Enabled)
            ' The look-up hides its text: its list, opened again, marks the occupation chosen.
            occupation.ShowPopup()
            Dim list = CType(GetType(DevExpress.XtraEditors.LookUpEditBase).GetField("_list", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(occupation), DataGridView)
            Application.DoEvents()
            Assert.Equal({"AGRICULTURE"}, list.SelectedRows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
            occupation.ClosePopup()
        Finally
            Close(screen, menu)
        End Try
    End Sub

    ''' <summary>The CDSL tab's pin code boxes (UsrCDSLDetails.10) look the pin up in the address tree as the user leaves
    ''' them: a city that the pin does not have is corrected, with the pin's state; a pin unknown there, or one whose
    ''' city is right, leaves the address as it is.</summary>
    <Fact>
    Public Sub CdslPinCodeGivesTheAddressItsCityAndState()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Try
            Dim pin = Field(screen, "loUsrCDSLDetails", "ctxtcdslshpincode")
            Dim city = Field(screen, "loUsrCDSLDetails", "ctxtcdslshcity")
            Dim state = Field(screen, "loUsrCDSLDetails", "ctxtcdslshstate")
            city.Text = "POONA"
            pin.Text = "411001"
            Assert.Empty(Leave(pin))
            Assert.Equal(("PUNE", "MH"), (city.Text, state.Text))
            ' The right city for its pin stays; an unknown pin changes nothing.
            state.Text = ""
            Assert.Empty(Leave(pin))
            Assert.Equal(("PUNE", ""), (city.Text, state.Text))
            pin.Text = "999999"
            Assert.Empty(Leave(pin))
            Assert.Equal(("PUNE", ""), (city.Text, state.Text))
            ' The permanent address's pin gives its own boxes.
            Dim permanentCity = Field(screen, "loUsrCDSLDetails", "ctxtcdslpermanentcity")
            Dim permanentPin = Field(screen, "loUsrCDSLDetails", "ctxtcdslpermanentpin")
            permanentCity.Text = "BENGALURU"
            permanentPin.Text = "560001"
            Assert.Empty(Leave(permanentPin))
            Assert.Equal(("BANGALORE", "KA"), (permanentCity.Text, Field(screen, "loUsrCDSLDetails", "ctxtcdslpermanentstate").Text))
            ' So do the third holder's and the guardian's pins.
            For Each box In {("ntxtcdslthpincode", "ctxtcdslthcity", "ctxtcdslthstate"), ("ctxtcdslguardianpincode", "ctxtcdslguardiancity", "ctxtcdslguardianstate")}
                Field(screen, "loUsrCDSLDetails", box.Item2).Text = "POONA"
                Field(screen, "loUsrCDSLDetails", box.Item1).Text = "411001"
                Assert.Empty(Leave(Field(screen, "loUsrCDSLDetails", box.Item1)))
                Assert.Equal(("PUNE", "MH"), (Field(screen, "loUsrCDSLDetails", box.Item2).Text, Field(screen, "loUsrCDSLDetails", box.Item3).Text))
            Next
        Finally
            Close(screen, menu)
        End Try
    End Sub

    ''' <summary>A stand-in for the PAN service on this machine: answers each request with the text given for its body.</summary>
    Private NotInheritable Class PanService
        Implements IDisposable
        Private ReadOnly moListener As New Net.HttpListener()
        ''' <summary>Each request's body, as the PAN check posts it.</summary>
        Public ReadOnly Requests As New Concurrent.ConcurrentQueue(Of String)

        Public Sub New(prefix As String, answer As Func(Of String, String))
            moListener.Prefixes.Add(prefix)
            moListener.Start()
            Dim serve As New Threading.Thread(Sub()
                                                  Try
                                                      Do
                                                          Dim context = moListener.GetContext()
                                                          Dim body As String
                                                          Using reader As New IO.StreamReader(context.Request.InputStream)
                                                              body = reader.ReadToEnd()
                                                          End Using
                                                          Requests.Enqueue(body)
                                                          Dim bytes = Text.Encoding.ASCII.GetBytes(answer(body))
                                                          context.Response.ContentLength64 = bytes.Length
                                                          context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                                                          context.Response.Close()
                                                      Loop
                                                  Catch ex As Exception When TypeOf ex Is Net.HttpListenerException OrElse TypeOf ex Is ObjectDisposedException OrElse TypeOf ex Is InvalidOperationException
                                                  End Try
                                              End Sub) With {.IsBackground = True}
            serve.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            moListener.Close()
        End Sub
    End Class

    ''' <summary>The PAN check (generalmodule.pancheckwithAPI) of the open client master under the HO login, with the PAN
    ''' service's settings given (its address, user and the password of its client certificate, panverify.pfx beside the
    ''' program; no setting of this program gives them): it posts the user and PAN signed with the certificate, keeps the
    ''' verified PAN's details (tblpanverifydet), says so and lists them. A PAN the service does not know shows the
    ''' service's reason (tblpanreturncode).</summary>
    <Fact>
    Public Sub PanCheckKeepsTheVerifiedPanAndShowsItsDetails()
        Dim general = Program.GetType("WindowsApplication1.generalmodule")
        Dim settings = {"gcpanverifyapiurl", "gcpanverifyuserid", "gcpanverifypswd"}
        Dim given = settings.Select(Function(s) general.GetField(s).GetValue(Nothing)).ToArray()
        Dim pfx = IO.Path.Combine(Application.StartupPath, "panverify.pfx")
        Dim key = IO.Path.GetTempFileName(), cert = IO.Path.GetTempFileName()
        For Each args In {"req -x509 -newkey rsa:2048 -nodes -days 2 -subj /CN=panverify -keyout """ & key & """ -out """ & cert & """",
                          "pkcs12 -export -passout pass:pfxpass -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1 -inkey """ & key & """ -in """ & cert & """ -out """ & pfx & """"}
            Using openssl = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("openssl", args) With {.UseShellExecute = False, .RedirectStandardError = True})
                openssl.StandardError.ReadToEnd()
                openssl.WaitForExit()
            End Using
        Next
        general.GetField("gcpanverifyapiurl").SetValue(Nothing, "http://127.0.0.1:8742/pan/verify")
        general.GetField("gcpanverifyuserid").SetValue(Nothing, "V0001")
        general.GetField("gcpanverifypswd").SetValue(Nothing, "pfxpass")
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen As Form = Nothing
        Dim check = general.GetMethod("pancheckwithAPI")
        Dim read = Function(sql As String) As DataTable
                       Return CType(Program.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_DataTable", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).
                           Invoke(Nothing, {sql, general.GetField("gcUserId").GetValue(Nothing), general.GetField("gcUserPass").GetValue(Nothing), CType(general.GetField("gcDataString").GetValue(Nothing), String())(0), ""}), DataTable)
                   End Function
        Try
            screen = OpenFromMenu(menu, "MastInfo", shown)
            Dim answer As String = Nothing
            ' The PAN stand-in's port is the service tests' (8742): the check leaves its responses open, and a host takes
            ' two open connections, so no other call of this process waits behind them.
            Using service As New PanService("http://127.0.0.1:8742/pan/", Function(request) If(request.Contains("AQZPR2222K"), "1^AQZPR2222K^E^RAO^ASHA^K^Shri^01/01/2020^ASHA K RAO^^", "3^AQZPR3333K^^^^^^^^^"))
                ' From the screen: it says the check is done and lists the details, having kept them.
                shown = OtherMastersTests.Doing(Sub() answer = CStr(check.Invoke(Nothing, New Object() {"AQZPR2222K", screen, False})))
                Assert.Equal({"PAN verification Completed , Please find details ", "PAN Verify Details"}, shown.Take(2))
                Dim request As String = Nothing
                Assert.True(service.Requests.TryDequeue(request))
                Assert.StartsWith("data=V0001%5EAQZPR2222K&signature=", request)
                Assert.EndsWith("&version=2", request)
                Dim kept = read("select cfirstname, clastname, cnameoncard, cstatuscode from tblpanverifydet where cpannumber = 'AQZPR2222K'")
                Assert.Equal({"ASHA", "RAO", "ASHA K RAO", "E"}, kept.Rows.Cast(Of DataRow)().Single().ItemArray.Select(Function(v) CStr(v)))
                ' As a verification calls it, a PAN the service does not know shows the service's reason and answers no status.
                shown = OtherMastersTests.Doing(Sub() answer = CStr(check.Invoke(Nothing, New Object() {"AQZPR3333K", screen, True})))
                Assert.Equal({"PAN verification Failed ,NOT PRESENT IN INCOME TAX DEPARTMENT"}, shown)
                Assert.Equal("", answer)
            End Using
        Finally
            Close(screen, menu)
            For i = 0 To settings.Length - 1
                general.GetField(settings(i)).SetValue(Nothing, given(i))
            Next
            For Each f In {pfx, key, cert}
                IO.File.Delete(f)
            Next
            Program.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_Execute", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).
                Invoke(Nothing, {"delete from tblpanverifydet where cpannumber like 'AQZPR%'"})
        End Try
    End Sub

    ''' <summary>The NSDL tab's state boxes and service branch (UsrNSDLDetails.15) list the states of India and the
    ''' depository's active service branches as the tab comes up, keeping the name; its GST number refuses a number short
    ''' of or past 15 characters as the user leaves it, with its own message.</summary>
    <Fact>
    Public Sub NsdlTabLooksUpStatesAndBranchesAndChecksTheGstNumber()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Try
            ShowTab(screen, "tabnsdldetails")
            Dim names = Function(box As String) CType(Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrNSDLDetails", box).Properties.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) CStr(r("description"))).OrderBy(Function(n) n).ToArray()
            Assert.Equal({"KARNATAKA", "MAHARASHTRA"}, names("lensdlstate"))
            Assert.Equal({"NASIK DP BRANCH", "PUNE DP BRANCH"}, names("lensdlservicebranch"))
            Dim state = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrNSDLDetails", "lensdlstate")
            state.EditValue = "KARNATAKA"
            Assert.Equal("KARNATAKA", state.Text)
            Dim gst = Field(screen, "loUsrNSDLDetails", "ctxtnsdlgstnumber")
            gst.Text = "27AAACZ1234F1Z"
            Assert.Equal({"Invalid GST number length!" & vbCrLf & "GST number is 15-digit alpha-numeric number"}, Leave(gst))
            gst.Text = "27AAACZ1234F1Z56"
            Assert.Equal({"Invalid GST number length!" & vbCrLf & "GST number is 15-digit alpha-numeric number"}, Leave(gst))
            gst.Text = "27AAACZ1234F1Z5"
            Assert.Empty(Leave(gst))
        Finally
            Close(screen, menu)
        End Try
    End Sub

    ''' <summary>The JV tab (UsrJVdetails.vb, shown for journal transactions): ticking "clear" empties its JV details
    ''' (amount, series, exchange, narration, scheme). Its scheme box takes the scheme's number from the L&amp;D schemes
    ''' (ldscheme) as the user leaves it, but no piece gives the box its list, so a scheme typed there does not stay and
    ''' nothing is looked up.</summary>
    <Fact>
    Public Sub JvTabClearsItsDetails()
        Setting("gstrtranstype").SetValue(Nothing, "Journal")
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen As Form = Nothing
        Try
            screen = OpenFromMenu(menu, "MastInfo", shown)
            Dim scheme = Field(screen, "loUsrJVDetails", "geSchemeDescription")
            Dim number = Field(screen, "loUsrJVDetails", "ntxtJrgjvAmt")
            scheme.Text = "MONTHLY JV SCHEME"
            Assert.Empty(Leave(scheme))
            Assert.Equal(("", "", True), (scheme.Text, number.Text, number.Enabled))
            number.Text = "2500"
            Field(screen, "loUsrJVDetails", "cboVelnedexJVSeries").Text = "S1"
            Field(screen, "loUsrJVDetails", "mnoVelnedexJvNarration").Text = "JOURNAL FOR T22"
            LoginTests.Answering(Sub() Field(Of CheckBox)(screen, "loUsrJVDetails", "chkclearjvdetails").Checked = True)
            Assert.Equal(("0", "", ""), (number.Text, Field(screen, "loUsrJVDetails", "cboVelnedexJVSeries").Text, Field(screen, "loUsrJVDetails", "mnoVelnedexJvNarration").Text))
        Finally
            Close(screen, menu)
            Setting("gstrtranstype").SetValue(Nothing, "")
        End Try
    End Sub

    ''' <summary>The Dalvezo tab (UsrDalveZoDet.vb, shown for the NS entity) lists its trading types, tariff plans and
    ''' ODIN products as it comes up (a blank choice first), and frees the third party's fields while its
    ''' authorisation is ticked.</summary>
    <Fact>
    Public Sub DalvezoTabLooksUpItsListsAndFreesTheThirdParty()
        Dim legal = CType(Setting("gstrlegal").GetValue(Nothing), String())
        legal(16) = "NS"
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen As Form = Nothing
        Try
            screen = OpenFromMenu(menu, "MastInfo", shown)
            ShowTab(screen, "tbpagDalvezoSpecific")
            Dim list = Function(box As String, column As String) CType(Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrDalveZoDet", box).Properties.DataSource, DataView).Cast(Of DataRowView)().Select(Function(r) Convert.ToString(r(column))).ToArray()
            Assert.Equal({"", "CASH", "MARGIN"}, list("leRgTradingType", "trtradetypedesc"))
            Assert.Equal({"", "PREMIUM PLAN", "STANDARD PLAN"}, list("leRgTariffPlan", "tariff_name").OrderBy(Function(n) n))
            Assert.Equal({"", "ODIN DIET", "ODIN INTEGRATED"}, list("leRgODINProduct", "scaddproddesc"))
            Dim tariff = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrDalveZoDet", "leRgTariffPlan")
            tariff.EditValue = "T2"
            Assert.Equal("PREMIUM PLAN", tariff.Text)
            Dim party = {"ctxtRgThirdPartyMobile", "ctxtRgThirdPartyName", "ctxtRgThirdPartyPhone", "ctxtThirdPartyRelation", "ctxtRgThirdPartyPan"}.Select(Function(n) Field(screen, "loUsrDalveZoDet", n)).ToArray()
            Dim authorised = Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "loUsrDalveZoDet", "chkrgThirdPartyAuth")
            LoginTests.Answering(Sub() authorised.Checked = True)
            Assert.All(party, Sub(f) Assert.True(f.Enabled))
            LoginTests.Answering(Sub() authorised.Checked = False)
            Assert.All(party, Sub(f) Assert.False(f.Enabled))
        Finally
            Close(screen, menu)
            legal(16) = ""
        End Try
    End Sub

    ''' <summary>The NORBENO tab's other code boxes (UsrNORBENODet.2) name the profile, source bank branch, source branch,
    ''' team leader agent and DST of the code the user gives as the user leaves them; an unknown code names no one.</summary>
    <Fact>
    Public Sub NorbenoTabNamesItsProfileBranchesAndTeamLeaders()
        Dim legal = CType(Setting("gstrlegal").GetValue(Nothing), String())
        legal(16) = "NORBENO"
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen As Form = Nothing
        Dim validating = GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim leave = Function(code As String, value As String, name As String) As String
                        Dim box = Field(Of DevExpress.XtraEditors.GridLookUpEdit)(screen, "loUsrNORBENODetails", code)
                        box.EditValue = value
                        Assert.Empty(LoginTests.Answering(Sub() validating.Invoke(box, {New System.ComponentModel.CancelEventArgs()})))
                        Return Field(screen, "loUsrNORBENODetails", name).Text
                    End Function
        Try
            screen = OpenFromMenu(menu, "MastInfo", shown)
            Assert.Equal("", leave("geProfileCode", "NOSUCH", "ctxtProfileName"))
            Assert.Equal("HIGH NET WORTH", leave("geProfileCode", "P22", "ctxtProfileName"))
            Assert.Equal("", leave("geProfileCode", "NOSUCH", "ctxtProfileName"))
            Assert.Equal("IDBI PUNE CAMP", leave("geSourceBankBranch", "BB22", "ctxtSourceBankBranchName"))
            Assert.Equal("NORBENO SOURCE BRANCH", leave("geSourceBranch", "SB22", "ctxtSourceBranchName"))
            Assert.Equal("TEAM LEAD ONE", leave("geTeamLeaderAgentCode", "TL22", "ctxtTeamLeaderAgentName"))
            Assert.Equal("DST LEAD TWO", leave("geTeamLeaderDSTCode", "DS22", "ctxtTeamLeaderDSTName"))
        Finally
            Close(screen, menu)
            legal(16) = ""
        End Try
    End Sub

    ''' <summary>The CDSL, NSDL and KRA tabs' grids (the CDSL POA holders, master POAs, co-applicant holders, nominees,
    ''' their guardians, MICR bank details, SMS options, fees, BO AS names, freezes, automatic e-mails, exchange CM IDs,
    ''' UCCs, HUF coparceners, the NSDL POA, SMS numbers, nominees, guardians, coparceners, the KRA directors) take rows
    ''' on a new client (Ctrl+N), are kept by the save (Ctrl+S) and shown again when the client is found (Ctrl+E), where
    ''' a change adds a row; the next new client starts with them empty.</summary>
    <Fact>
    Public Sub TabGridsAreSavedAndFoundAgain()
        Dim grids = {("loUsrCDSLDetails", "grvwcdslholder", "cclientname"), ("loUsrCDSLDetails", "grvwcdslholderdt", "COApplicantHolderName"),
                     ("loUsrCDSLDetails", "grvwcdslnmguardian", "GuardianName"), ("loUsrCDSLDetails", "grvwcdslmicrbankdetails", "CDSL_MICR"),
                     ("loUsrCDSLDetails", "grVwcdslsmsinfo", "BENNAME"), ("loUsrCDSLDetails", "grvwcdslfeesdetails", "EBS_FEE_NAME"),
                     ("loUsrCDSLDetails", "grvwcdslboasnames", "CDSL_NAME"), ("loUsrCDSLDetails", "grvwcdslfreeze", "CDSL_BENACSUB"), ("loUsrCDSLDetails", "grvwcdslautoemail", "CDSL_AUTOEMAIL"),
                     ("loUsrCDSLDetails", "grvwcdslexchCMID", "CDSL_CMID"),
                     ("loUsrCDSLDetails", "grvwUCCDetails", "CDSL_UCCNO"), ("loUsrCDSLDetails", "grvwCDSLHUFCoparceners", "CDSL_HUFCOHOLDERNAME"),
                     ("loUsrNSDLDetails", "grvwnsdlpoadet", "nsdlpoaname"), ("loUsrCDSLDetails", "grvwcdslmasterpoa", "CPOAID"),
                     ("loUsrNSDLDetails", "grvwnsdlclnomineedt", "Nominee_name"), ("loUsrNSDLDetails", "grvwnsdlnmguardian", "Nominee_G_name"),
                     ("loUsrNSDLDetails", "grvwnsdlcoparcener", "NSDLCOPNAME"), ("loUsrNSDLDetails", "grvwnsdlsmsdetails", "NSDLSMSMOBILENO"),
                     ("loUsrCDSLDetails", "grvwcdslnominee", "NomineeName"), ("loUsrKRADetails", "grvwkradirector", "CADDITIONALNAME")}
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Try
            ' The exchange CM ID grid opens on New while the client's SMS trust is ticked.
            LoginTests.Answering(Sub() Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "loUsrCDSLDetails", "chkCDSLSMSTrust").Checked = True)
            Press(screen, Keys.Control Or Keys.N)
            Member(Of Control)(screen, "ctxtClientCode").Text = "T22GRD"
            Field(screen, "loUsrGenInfo", "ctxtGenfirstname").Text = "RAVI"
            Field(screen, "loUsrGenInfo", "ctxtGenmobileno").Text = "9800000023"
            For Each g In grids
                AddRow(screen, g.Item1, g.Item2, g.Item3, "A " & g.Item3)
            Next
            AddRow(screen, "loUsrCDSLDetails", "grvwcdslnominee", "NomineeName", "B", "NomineeShareAlloc", "40")
            Assert.Equal({"Client T22GRD Saved Successfully"}, Press(screen, Keys.Control Or Keys.S))
            Press(screen, Keys.Control Or Keys.E, "T22GRD")
            AddRow(screen, "loUsrKRADetails", "grvwkradirector", "CADDITIONALNAME", "C", "CPIN", "411001")
            Assert.Equal({"Client T22GRD Saved Successfully"}, Press(screen, Keys.Control Or Keys.S))
            Press(screen, Keys.Control Or Keys.N)
            Press(screen, Keys.Escape)
            Assert.All(grids, Sub(g) Assert.Equal(0, Grid(screen, g.Item1, g.Item2).RowCount))
            Press(screen, Keys.Control Or Keys.E, "T22GRD")
            For Each g In grids.Take(grids.Length - 2)
                Assert.Equal({"A " & g.Item3}, Rows(screen, g.Item1, g.Item2, g.Item3))
            Next
            Assert.Equal({"A NomineeName/", "B/40"}, Rows(screen, "loUsrCDSLDetails", "grvwcdslnominee", "NomineeName", "NomineeShareAlloc"))
            Assert.Equal({"A CADDITIONALNAME/", "C/411001"}, Rows(screen, "loUsrKRADetails", "grvwkradirector", "CADDITIONALNAME", "CPIN"))
        Finally
            Close(screen, menu)
            DeleteTestClients()
        End Try
    End Sub
End Class

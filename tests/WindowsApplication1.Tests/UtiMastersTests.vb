Imports System.Windows.Forms
Imports Xunit
Imports Masters = WindowsApplication1.Tests.OtherMastersTests

' The UTI masters as frmMenu opens them for the seeded user after the HO login, driven
' through their own toolbars against the local database (db/start.sh, db/127_uti_masters.sql). Needs an X display.
Public Class UtiMastersTests

    ''' <summary>
    ''' One UTI master through its toolbar: add two records (each name one of its look-up's) and save each, find the
    ''' first again with Browse, change its name and save, export the grid to the spreadsheet window, delete the
    ''' second, exit.
    ''' </summary>
    <Theory>
    <InlineData("mnuutibank", "frmUtiBankMast", "ntxtBankCode", "ctxtBankName", "tblutibankmast", "nbankcode", "cbankname", "HDFC", "CANARA", "AXIS")>
    <InlineData("mnuuticitymast", "frmUtiCityMast", "ntxtUTICityCode", "ctxtUTICityName", "tbluticitymast", "ncitycode", "ccityname", "MUMBAI", "PUNE", "CHENNAI")>
    <InlineData("mnuuticountrymaster", "frmUtiCountryMast", "ntxtCountryCode", "ctxtCountryName", "tbluticountrymast", "ncountrycode", "ccountryname", "INDIA", "SINGAPORE", "JAPAN")>
    <InlineData("mnuutioccupation", "frmUtiOccuMast", "ntxtOccupationCode", "ctxtOccupationName", "tblutioccupationmast", "noccupationcode", "coccupationname", "SERVICE", "BUSINESS", "PROFESSIONAL")>
    <InlineData("mnuutistatemaster", "frmUtiStateMast", "ntxtStateCode", "ctxtStateName", "tblutistatemast", "nstatecode", "cstatename", "MAHARASHTRA", "KARNATAKA", "GOA")>
    <InlineData("mnuutitaxsubstatus", "frmUtiTaxStMast", "ntxtStatusCode", "ctxtStatusName", "tblutitaxstatusmast", "ntaxstatuscode", "ctaxstatusname", "INDIVIDUAL", "HUF", "PARTNERSHIP")>
    <InlineData("mnuUTISuspensionMaster", "frmUTISuspensionMaster", "ctxtSuspensionCode", "ctxtReason", "tblutisuspension", "csuspensioncode", "creason", "Death of holder", "Court order", "Death of sole holder")>
    Public Sub MasterAddsFindsModifiesExportsAndDeletesThroughItsToolbar(item As String, screenName As String, codeBox As String, nameBox As String, table As String,
                                                                      codeColumn As String, nameColumn As String, firstName As String, secondName As String, changedName As String)
        Dim opened = Masters.Opened(item, screenName)
        Dim screen = opened.Screen
        Try
            ' The wait window that the screen showed while it loaded is gone.
            Assert.DoesNotContain("Loading...", Application.OpenForms.OfType(Of WindowsApplication1.WaitForm)().Where(Function(f) f.Visible).Select(Function(f) f.Caption))
            For Each row In {("11", firstName), ("12", secondName)}
                Masters.Click(screen, "Add")
                Masters.Type(screen, codeBox, row.Item1)
                Masters.Type(screen, nameBox, row.Item2)
                Dim saved = Masters.Click(screen, "Save")
                Assert.True(saved.Count = 2 AndAlso saved(1).Contains("Saved"), String.Join("|", saved))
            Next
            Dim stored = Masters.Rows($"select {nameColumn} from {table} where {codeColumn} in ('11', '12') order by {codeColumn}")
            Assert.Equal({firstName, secondName}, stored.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))

            Masters.Click(screen, "Browse", pick:="11")
            Assert.Equal("11", CStr(Masters.Member(screen, codeBox).Text))
            Assert.Equal(firstName, CStr(Masters.Member(screen, nameBox).Text).Trim())

            Masters.Click(screen, "Edit")
            Masters.Type(screen, nameBox, changedName)
            Dim changed = Masters.Click(screen, "Save")
            Assert.True(changed.Count = 2 AndAlso changed(1).Contains("Updated"), String.Join("|", changed))
            Assert.Equal(changedName, CStr(Masters.Rows($"select {nameColumn} from {table} where {codeColumn} = '11'").Rows(0)(0)))

            Dim exported = Masters.Click(screen, "Excel")
            Assert.Contains(changedName, exported)

            Masters.Click(screen, "Browse", pick:="12")
            Masters.Click(screen, "Delete")
            Assert.Equal(0, Masters.Rows($"select 1 from {table} where {codeColumn} = '12'").Rows.Count)

            Masters.Click(screen, "Exit")
            Assert.True(screen.IsDisposed)
            Assert.True(opened.Button.Enabled)
        Finally
            Masters.Leave(opened)
        End Try
    End Sub


    <Fact>
    Public Sub EmptyCodeShowsTheScreensOwnMessage()
        Dim opened = Masters.Opened("mnuutibank", "frmUtiBankMast")
        Try
            Masters.Click(opened.Screen, "Add")
            ' The user leaves the code empty and goes on to the name (the code box takes the focus back, and the
            ' empty name left behind is told next).
            Dim shown = Masters.Doing(Sub() CType(Masters.Member(opened.Screen, "ctxtBankName"), Control).Focus(), DialogResult.OK)
            Assert.Equal("Master Code Cannot be Blank", shown.First())
        Finally
            Masters.Leave(opened)
        End Try
    End Sub

    ''' <summary>Cancel at the suspension master's save prompt keeps the new record open, and saving it again adds it.</summary>
    <Fact>
    Public Sub SuspensionSavedAgainAfterCancelIsAdded()
        Dim opened = Masters.Opened("mnuUTISuspensionMaster", "frmUTISuspensionMaster")
        Dim screen = opened.Screen
        Try
            Masters.Click(screen, "Add")
            Masters.Type(screen, "ctxtSuspensionCode", "13")
            Masters.Type(screen, "ctxtReason", "Lost certificate")
            Assert.Equal({"Do You Want To Save"}, Masters.Click(screen, "Save", DialogResult.Cancel))
            Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, Masters.Click(screen, "Save"))
            Assert.Equal(1, Masters.Rows("select 1 from tblutisuspension where csuspensioncode = '13'").Rows.Count)
        Finally
            Masters.Leave(opened)
            Execute("delete from tblutisuspension where csuspensioncode = '13'")
        End Try
    End Sub

    ''' <summary>
    ''' A UTI master's new record stays open when the user answers No to Escape's clear prompt and goes back to editing
    ''' from the save prompt (No; the occupation master's Cancel); saving it again adds it.
    ''' </summary>
    <Theory>
    <InlineData("mnuuticitymast", "frmUtiCityMast", "ntxtUTICityCode", "ctxtUTICityName", "tbluticitymast", "ncitycode", "BANGALORE", DialogResult.No)>
    <InlineData("mnuuticountrymaster", "frmUtiCountryMast", "ntxtCountryCode", "ctxtCountryName", "tbluticountrymast", "ncountrycode", "SINGAPORE", DialogResult.No)>
    <InlineData("mnuutioccupation", "frmUtiOccuMast", "ntxtOccupationCode", "ctxtOccupationName", "tblutioccupationmast", "noccupationcode", "STUDENT", DialogResult.Cancel)>
    <InlineData("mnuutistatemaster", "frmUtiStateMast", "ntxtStateCode", "ctxtStateName", "tblutistatemast", "nstatecode", "MAHARASHTRA", DialogResult.No)>
    <InlineData("mnuutitaxsubstatus", "frmUtiTaxStMast", "ntxtStatusCode", "ctxtStatusName", "tblutitaxstatusmast", "ntaxstatuscode", "INDIVIDUAL", DialogResult.No)>
    Public Sub MasterSavesANewRecordAfterNoAtEscapeAndAtTheSavePrompt(item As String, screenName As String, codeBox As String, nameBox As String, table As String,
                                                                      codeColumn As String, name As String, back As DialogResult)
        Dim opened = Masters.Opened(item, screenName)
        Dim screen = opened.Screen
        Try
            Masters.Click(screen, "Add")
            Masters.Type(screen, codeBox, "13")
            Masters.Type(screen, nameBox, name)
            Assert.Equal({"Clear Form Details"}, Masters.Doing(Sub() GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyPressEventArgs(ChrW(27))}), DialogResult.No))
            Assert.Equal({"Do You Want To Save"}, Masters.Click(screen, "Save", back))
            Dim saved = Masters.Click(screen, "Save")
            Assert.True(saved.Count = 2 AndAlso saved(1).Contains("Saved"), String.Join("|", saved))
            Assert.Equal(1, Masters.Rows($"select 1 from {table} where {codeColumn} = 13").Rows.Count)
        Finally
            Masters.Leave(opened)
            Execute($"delete from {table} where {codeColumn} = 13")
        End Try
    End Sub

    ''' <summary>On a Branch login the UTI state master adds, finds and deletes a state through the service's host.</summary>
    <Fact>
    Public Sub BranchLoginSavesFindsAndDeletesThroughTheService()
        Using host = BranchLoginTests.StartedHost()
            Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
            Try
                opened = Masters.Opened("mnuutistatemaster", "frmUtiStateMast", branch:=True)
                Dim screen = opened.Screen
                Masters.Click(screen, "Add")
                Masters.Type(screen, "ntxtStateCode", "21")
                Masters.Type(screen, "ctxtStateName", "KARNATAKA")
                Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, Masters.Click(screen, "Save"))
                Assert.Equal("KARNATAKA", CStr(Masters.Rows("select cstatename from tblutistatemast where nstatecode = 21").Rows(0)(0)))

                Masters.Click(screen, "Browse", pick:="21")
                Assert.Equal("KARNATAKA", CStr(Masters.Member(screen, "ctxtStateName").Text))
                Masters.Click(screen, "Delete")
                Assert.Equal(0, Masters.Rows("select 1 from tblutistatemast where nstatecode = 21").Rows.Count)
            Finally
                GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If opened.Screen IsNot Nothing Then Masters.Leave(opened)
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' SIP details saves a plan of two scrips for a client registered for NACH: Add (the next SIP reference number), the UCC code (its client, branch and
    ''' region come with it), trigger day picked from its list (the period starts on it), tenure, the scrips, Save: the scrip file goes by FTP to
    ''' sp_SIPclientDetails, which keeps one row a scrip; Browse shows the plan again.
    ''' </summary>
    <Fact>
    Public Sub SipDetailsSavesAPlanAndShowsItAgain()
        LdClient(92702, "SIP27")
        Execute("insert into tblnachregentry (ncommonclientnumber, cucccode, cstatus) values (92702, 'SIP27', 'Verify')")
        Using New AdminUtilitiesTests.FtpReceiver()
            Dim opened = Masters.Opened("mnuSIPclientDetails", "frmSIPclientDetails")
            Dim screen = opened.Screen
            Try
                Dim before = CLng(Masters.Rows("select last_value + case when is_called then 1 else 0 end from zensatro.seqrefnumber").Rows(0)(0))
                Masters.Click(screen, "Add")
                Dim refno = CStr(Masters.Member(screen, "ctxtSIPrefno").Text)
                Assert.Equal(CStr(before), refno)
                Masters.Type(screen, "ctxtUCCcode", "SIP27")
                Leaving(screen, "ctxtUCCcode")
                Assert.Equal("Kiran Shah", CStr(Masters.Member(screen, "ctxtClientname").Text))
                Assert.Equal("BR27", CStr(Masters.Member(screen, "ctxtBranchname").Text))
                ' The trigger day's list (its text box hidden) opens with its button and takes 14 with a click; leaving it for the
                ' tenure starts the period on that day.
                Dim trigger As DevExpress.XtraEditors.LookUpEdit = Masters.Member(screen, "leTriggerDate")
                Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
                GetType(Control).GetMethod("OnClick", flags).Invoke(trigger.Controls.Cast(Of Control)().SelectMany(Function(c) c.Controls.OfType(Of Button)()).Single(), {EventArgs.Empty})
                Dim days As DataGridView = GetType(DevExpress.XtraEditors.LookUpEditBase).GetField("_list", flags).GetValue(trigger)
                GetType(DataGridView).GetMethod("OnCellClick", flags).Invoke(days, {New DataGridViewCellEventArgs(0, 1)})
                Masters.Doing(Sub() CType(Masters.Member(screen, "ctxtTenure"), Control).Focus())
                Assert.Equal(14, CType(Masters.Member(screen, "dPeriodfrom"), DevExpress.XtraEditors.DateEdit).DateTime.Day)
                Masters.Type(screen, "ctxtTenure", "12")
                Leaving(screen, "ctxtTenure")
                Leaving(screen, "dPeriodfrom")
                Dim view As DevExpress.XtraGrid.Views.Grid.GridView = Masters.Member(screen, "grvwSIPclientDet")
                For Each scrip In {("RELI", "RELIANCE", 10), ("INFY", "INFOSYS", 5)}
                    If view.GetRowCellValue(view.RowCount - 1, "OOWNCODE").ToString().Trim() <> "" Then view.AddNewRow()
                    view.SetRowCellValue(view.RowCount - 1, "OOWNCODE", scrip.Item1)
                    view.SetRowCellValue(view.RowCount - 1, "FIBSACCT", scrip.Item2)
                    view.SetRowCellValue(view.RowCount - 1, "QUANTITY", scrip.Item3)
                Next
                ' The last quantity typed over in its cell, left open as Save is clicked: the save takes the 5 posted.
                Masters.Doing(Sub() view.GridControl.Focus())
                Masters.OnCell(view, 1, "QUANTITY", "7")
                Dim saved = Masters.Click(screen, "Save")
                Assert.True(saved.Any(Function(m) m.Contains("Saved Successfully")), String.Join("|", saved))
                Dim stored = Masters.Rows($"select cscripcode, nquantity, cclientname, ntenure, dperiodto - dperiodfrom > 300 from tblsipclientdet where nsiprefno = {refno} order by cscripcode")
                Assert.Equal({"INFY|5|Kiran Shah|12|True", "RELI|10|Kiran Shah|12|True"}, stored.Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) Convert.ToString(v).Trim()))))

                LoginTests.Answering(Sub() screen.GetType().GetMethod("frmSIPclientDetails_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {screen, New KeyEventArgs(Keys.Escape)}))
                Assert.Equal({"Browse : SIP Client Details"}, Masters.Click(screen, "Browse", pick:=refno))
                Assert.Equal("SIP27", CStr(Masters.Member(screen, "ctxtUCCcode").Text))
                Assert.Equal(2, view.RowCount)
            Finally
                Masters.Leave(opened)
                Execute("delete from tblsipclientdet where cucccode = 'SIP27'")
                Execute("delete from tblnachregentry where ncommonclientnumber = 92702")
                LdClient(92702, Nothing)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' NACH registration registers a client: Add, its UCC code (its L&amp;D client's contact and bank details come with
    ''' it), amount, frequency, debit type and installments, Save through sp_cmnachregistration; Browse finds the
    ''' mandate again, Edit changes its amount.
    ''' </summary>
    <Fact>
    Public Sub NachRegistrationRegistersAClientAndChangesItsMandate()
        LdClient(92701, "NACH27")
        Dim opened = Masters.Opened("MnuNACHRegEntry", "frmNachRegistrationEntry")
        Dim screen = opened.Screen
        Try
            Masters.Click(screen, "Add")
            Masters.Type(screen, "ctxtUCC", "NACH27")
            Leaving(screen, "ctxtUCC")
            Assert.Equal("State Bank", CStr(Masters.Member(screen, "ctxtbankname").Text))
            Assert.Equal("kiran@example.com", CStr(Masters.Member(screen, "ctxtemailid").Text))
            Masters.Type(screen, "ctxtAmount", "5000")
            CType(Masters.Member(screen, "leFrequency"), DevExpress.XtraEditors.BaseEdit).EditValue = "Monthly"
            CType(Masters.Member(screen, "leDebitType"), DevExpress.XtraEditors.BaseEdit).EditValue = "Fixed Amount"
            Masters.Type(screen, "ctxtNoOfinstallments", "12")
            Dim saved = Masters.Click(screen, "Save")
            Assert.Equal({"Do You Want To Save", "NACH Registration Saved Successfully"}, saved)
            Dim row = Masters.Rows("select cucccode, namount, cbankacno, cfrequency, cstatus from tblnachregentry where ncommonclientnumber = 92701").Rows(0)
            Assert.Equal({"NACH27", "5000", "30092701", "Monthly", "Active"}, row.ItemArray.Select(Function(v) CStr(v).Trim()))

            Masters.Click(screen, "Browse", pick:="92701")
            Assert.Equal("5000", CStr(Masters.Member(screen, "ctxtAmount").Text))
            Masters.Click(screen, "Edit")
            Masters.Type(screen, "ctxtAmount", "6000")
            Masters.Click(screen, "Save")
            Assert.Equal("6000", CStr(Masters.Rows("select namount from tblnachregentry where ncommonclientnumber = 92701").Rows(0)(0)))
        Finally
            Masters.Leave(opened)
            Execute("delete from tblnachregentry where ncommonclientnumber = 92701")
            LdClient(92701, Nothing)
        End Try
    End Sub

    ''' <summary>Browse shows a NACH mandate that has no start or end date whole, the fields after the dates too.</summary>
    <Fact>
    Public Sub NachRegistrationShowsAMandateWithoutDates()
        LdClient(92703, "NACH28")
        Execute("insert into tblnachregentry (ncommonclientnumber, cucccode, cstatus, cstatusremark) values (92703, 'NACH28', 'Verify', 'no dates')")
        Dim opened = Masters.Opened("MnuNACHRegEntry", "frmNachRegistrationEntry")
        Try
            Masters.Click(opened.Screen, "Browse", pick:="92703")
            Assert.Equal("no dates", CStr(Masters.Member(opened.Screen, "ctxtRemark").Text))
        Finally
            Masters.Leave(opened)
            Execute("delete from tblnachregentry where ncommonclientnumber = 92703")
            LdClient(92703, Nothing)
        End Try
    End Sub

    ''' <summary>The user leaves the screen's field: its Validating handler runs, as focus leaving it runs it.</summary>
    Private Shared Sub Leaving(screen As Form, field As String)
        Dim handler = screen.GetType().GetMethods(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Single(Function(m) m.Name.Equals(field & "_Validating", StringComparison.OrdinalIgnoreCase))
        Masters.Doing(Sub() handler.Invoke(screen, {Masters.Member(screen, field), New System.ComponentModel.CancelEventArgs()}))
    End Sub

    ''' <summary>Runs the statement through the program's LD_Execute (on the connection of the last login).</summary>
    Private Shared Sub Execute(sql As String)
        GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_Execute", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(Nothing, {sql})
    End Sub

    ''' <summary>
    ''' An L&amp;D client of that number whose terminal id (the UCC code) is given, with its contact, cheque name and DP
    ''' bank; with no terminal id its rows go.
    ''' </summary>
    Private Shared Sub LdClient(number As Integer, terminal As String)
        If terminal Is Nothing Then
            For Each table In {"tblclmast", "tblcldetails", "tblldcldetails", "tblldclchqprdet", "tblldcldpbank", "tblldclbankdetails"}
                Execute($"delete from {table} where ncommonclientnumber = {number}")
            Next
            Return
        End If
        Dim menu = Masters.LoggedInMenu()
        LoginTests.Answering(Sub() menu.Dispose())
        Execute($"insert into tblclmast (ncommonclientnumber, cclientcode, cclientname, cclientstatus) values ({number}, '{terminal}', 'Kiran Shah', 'T')")
        Execute($"insert into tblcldetails (ncommonclientnumber, cmobilenumber, cemailaddress) values ({number}, '9820012345', 'kiran@example.com')")
        Execute($"insert into tblldcldetails (ncommonclientnumber, cfirmnumber, cterminalid, cowncode, crocode) values ({number}, 'F27', '{terminal}', '{terminal}', 'RO27')")
        Execute($"insert into tblldclchqprdet (ncommonclientnumber, cfirmnumber, cchequeprintname) values ({number}, 'F27', 'KIRAN SHAH')")
        Execute($"insert into tblldcldpbank (ncommonclientnumber, cfirmnumber, cbranchcode, cbankcode, cbankname, cbankaccountnumber, nbankaccounttype, cbankmicrcode) values ({number}, 'F27', 'BR27', 'SBI', 'State Bank', '300{number}', 1, '400002027')")
        Execute($"insert into tblldclbankdetails (ncommonclientnumber, cfirmnumber, cbankcode, cbankname, cbankaccountnumber, cbankmicrcode, cifsccode, crtgsname) values ({number}, 'F27', 'SBI', 'State Bank', '300{number}', '400002027', 'SBIN0000027', 'STATE BANK')")
    End Sub

    ''' <summary>
    ''' Remisier details through its toolbar: Add, the remisier's option, firm, code, branch head, name, contacts and
    ''' start date, Save through sp_RemisierBranchdetails; Browse finds it again, Edit renames it, Delete drops it, Exit
    ''' gives the menu item back.
    ''' </summary>
    <Fact>
    Public Sub RemisierDetailsAddsFindsModifiesAndDeletesThroughItsToolbar()
        Dim opened = Masters.Opened("mnuRemisierDetails", "frmRemisierDetails")
        Dim screen = opened.Screen
        Try
            Assert.False(opened.Button.Enabled)
            Masters.Click(screen, "Add")
            CType(Masters.Member(screen, "cmbOption"), DevExpress.XtraEditors.BaseEdit).EditValue = "Remisier"
            For Each field In {("leFirm", "F27"), ("ctxtRemisierCode", "RM27"), ("ctxtBranchhead", "Anil Mehta"), ("ctxtRemisierName", "Mehta Shares"),
                               ("ctxtRemisierMobileNo", "9820027027"), ("ctxtRemisierEmailId", "mehta@example.com"), ("ctxtRemisiernumber", "27")}
                Masters.Type(screen, field.Item1, field.Item2)
            Next
            CType(Masters.Member(screen, "dtStartdate"), DevExpress.XtraEditors.DateEdit).DateTime = New Date(2026, 4, 1)
            Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, Masters.Click(screen, "Save"))
            Dim row = Masters.Rows("select coption, cremisiername, cremisiermobileno, dstartdate, nremisiernumber from tblremisierbranchdet where cremisiercode = 'RM27'").Rows(0)
            Assert.Equal({"Remisier", "Mehta Shares", "9820027027", "01/04/2026", "27"}, row.ItemArray.Select(Function(v) CStr(v)))

            Masters.Type(screen, "ctxtRemisierName", "")
            Masters.Click(screen, "Browse", pick:="RM27")
            Assert.Equal("Mehta Shares", CStr(Masters.Member(screen, "ctxtRemisierName").Text))
            Masters.Click(screen, "Edit")
            Masters.Type(screen, "ctxtRemisierName", "Mehta Stock Brokers")
            Assert.Equal({"Do You Want To Save", "Record Updated Successfully"}, Masters.Click(screen, "Save"))
            Assert.Equal("Mehta Stock Brokers", CStr(Masters.Rows("select cremisiername from tblremisierbranchdet where cremisiercode = 'RM27'").Rows(0)(0)))

            Assert.Equal({"Do You Want To Delete", "Record Deleted Successfully"}, Masters.Click(screen, "Delete"))
            Assert.Equal(0, Masters.Rows("select 1 from tblremisierbranchdet where cremisiercode = 'RM27'").Rows.Count)
            Masters.Click(screen, "Exit")
            Assert.True(screen.IsDisposed)
            Assert.True(opened.Button.Enabled)
        Finally
            Masters.Leave(opened)
            Execute("delete from tblremisierbranchdet where cremisiercode = 'RM27'")
        End Try
    End Sub

    ''' <summary>
    ''' The agent master through its toolbar: Add gives the next agent code, the agent's names, address, PAN and mobile,
    ''' Save through SP_AGENT; Browse finds it again, Edit renames it, Excel lists it, Delete drops it.
    ''' </summary>
    <Fact>
    Public Sub AgentMasterAddsFindsModifiesExportsAndDeletesThroughItsToolbar()
        Dim opened = Masters.Opened("mnuagent", "FrmAgentMaster")
        Dim screen = opened.Screen
        Try
            Dim before = Masters.Rows("select coalesce(max(cagentcode::numeric), 700000) + 1 from tblagent").Rows(0)(0)
            Masters.Click(screen, "Add")
            Dim code = CStr(Masters.Member(screen, "ctxtAgentcode").Text)
            Assert.Equal(CStr(before), code)
            For Each field In {("ctxtAgentFirstName", "Ravi"), ("ctxtAgentLastName", "Kumar"), ("ctxtAgentAddress1", "Andheri"),
                               ("ctxtPANNumber", "ABCDE2727F"), ("ctxtAgentMobile", "9820027000")}
                Masters.Type(screen, field.Item1, field.Item2)
            Next
            CType(Masters.Member(screen, "dtxtDateofBirth"), DevExpress.XtraEditors.DateEdit).DateTime = New Date(1990, 3, 5)
            Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, Masters.Click(screen, "Save"))
            Dim row = Masters.Rows($"select cagentfirstname, cagentlastname, cpannumber, ddateofbirth from tblagent where cagentcode = '{code}'").Rows(0)
            Assert.Equal({"Ravi", "Kumar", "ABCDE2727F", "05/03/1990"}, row.ItemArray.Select(Function(v) CStr(v)))

            Masters.Type(screen, "ctxtAgentFirstName", "")
            Masters.Click(screen, "Browse", pick:=code)
            Assert.Equal("Ravi", CStr(Masters.Member(screen, "ctxtAgentFirstName").Text))
            Masters.Click(screen, "Edit")
            Masters.Type(screen, "ctxtAgentFirstName", "Ravindra")
            Assert.Equal({"Do You Want To Save", "Record Updated Successfully"}, Masters.Click(screen, "Save"))
            Assert.Equal("Ravindra", CStr(Masters.Rows($"select cagentfirstname from tblagent where cagentcode = '{code}'").Rows(0)(0)))
            Assert.Contains("Ravindra", Masters.Click(screen, "Excel"))

            Masters.Click(screen, "Browse", pick:=code)
            Assert.Equal({"Do You Want To Delete", "Master Details Deleted Successfully"}, Masters.Click(screen, "Delete"))
            Assert.Equal(0, Masters.Rows($"select 1 from tblagent where cagentcode = '{code}'").Rows.Count)
        Finally
            Masters.Leave(opened)
            Execute("delete from tblagent where cpannumber = 'ABCDE2727F'")
        End Try
    End Sub

    ''' <summary>
    ''' The agent master's empty last name, left by a click in the address (Mono moves the focus twice for one click), is
    ''' told once, and the focus is back in the last name, where the user types it.
    ''' </summary>
    <Fact>
    Public Sub AgentLastNameLeftEmptyIsToldOnceAndKeepsTheFocus()
        Dim opened = Masters.Opened("mnuagent", "FrmAgentMaster")
        Dim screen = opened.Screen
        Try
            Masters.Click(screen, "Add")
            Masters.Type(screen, "ctxtAgentFirstName", "Ravi")
            Dim lastName = CType(Masters.Member(screen, "ctxtAgentLastName"), DevExpress.XtraEditors.TextEdit)
            Masters.Doing(Sub() lastName.Focus())
            Dim address = CType(Masters.Member(screen, "ctxtAgentAddress1"), DevExpress.XtraEditors.TextEdit).MaskBox
            Dim shown = Masters.Doing(Sub() Masters.ClickIn(address), DialogResult.OK)
            Assert.Equal({"Last Name Cannot be Blank"}, shown)
            Assert.True(lastName.ContainsFocus)
        Finally
            Masters.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' The agent master's Save answered No keeps the new agent in the form; the next Save (Yes) adds it.
    ''' </summary>
    <Fact>
    Public Sub AgentSavedAfterAnsweringNoOnceIsAdded()
        Dim opened = Masters.Opened("mnuagent", "FrmAgentMaster")
        Dim screen = opened.Screen
        Try
            Masters.Click(screen, "Add")
            Dim code = CStr(Masters.Member(screen, "ctxtAgentcode").Text)
            Masters.Type(screen, "ctxtAgentFirstName", "Arun")
            Masters.Type(screen, "ctxtAgentLastName", "Mehta")
            Masters.Type(screen, "ctxtPANNumber", "ABCDE2828F")
            Assert.Equal({"Do You Want To Save"}, Masters.Click(screen, "Save", DialogResult.No))
            Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, Masters.Click(screen, "Save"))
            Assert.Equal("Arun", CStr(Masters.Rows($"select cagentfirstname from tblagent where cagentcode = '{code}'").Rows(0)(0)))
        Finally
            Masters.Leave(opened)
            Execute("delete from tblagent where cpannumber = 'ABCDE2828F'")
        End Try
    End Sub

    ''' <summary>
    ''' The RM master through its toolbar: Add gives the next employee code, the RM is saved, found again with
    ''' Browse, renamed and deleted.
    ''' </summary>
    <Fact>
    Public Sub RmMasterAddsFindsModifiesAndDeletesThroughItsToolbar()
        ' The branch list offers the branches that have CTCL limits, whose seeded row the branch CTCL limit test deletes:
        ' the RM's branch has a limit of its own while this test runs, written through the program's LD_Execute.
        Dim menu = Masters.LoggedInMenu()
        LoginTests.Answering(Sub() menu.Dispose())
        Dim execute = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_Execute", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        execute.Invoke(Nothing, {"insert into ldbo.tblbranchclientlimit values ('1', 'RMB', 1, 0, 0, 0, 0)"})
        Dim opened = Masters.Opened("mnuUTIRMMaster", "FrmutiRmmaster")
        Dim screen = opened.Screen
        Try
            Masters.Click(screen, "Add")
            Assert.Equal("1", CStr(Masters.Member(screen, "ctxtEmployeeCode").Text))
            Masters.Type(screen, "ctxtEmployeeName", "Asha")
            Masters.Type(screen, "ctxtEmployeeType", "RM")
            Masters.Type(screen, "ctxtPANNumber", "ABCDE1234F")
            CType(Masters.Member(screen, "CbBranchcode"), DevExpress.XtraEditors.BaseEdit).EditValue = "RMB"
            CType(Masters.Member(screen, "CbZone"), DevExpress.XtraEditors.BaseEdit).EditValue = "WEST"
            Masters.Type(screen, "ctxtDepartment", "Sales")
            CType(Masters.Member(screen, "dtxtJoiningDate"), DevExpress.XtraEditors.BaseEdit).EditValue = New Date(2024, 4, 1)
            CType(Masters.Member(screen, "dtxtRelievingdate"), DevExpress.XtraEditors.BaseEdit).EditValue = New Date(2026, 3, 31)
            Dim saved = Masters.Click(screen, "Save")
            Assert.True(saved.Any(Function(m) m.Contains("Saved")), String.Join("|", saved))
            Assert.Equal("Asha", CStr(Masters.Rows("select crmname from tblrmutimaster where crmcode = '1'").Rows(0)(0)))

            Masters.Click(screen, "Browse", pick:="1")
            Assert.Equal("Asha", CStr(Masters.Member(screen, "ctxtEmployeeName").Text))
            Masters.Click(screen, "Edit")
            Masters.Type(screen, "ctxtEmployeeName", "Ravi")
            Dim changed = Masters.Click(screen, "Save")
            Assert.True(changed.Any(Function(m) m.Contains("Updated")), String.Join("|", changed))
            Assert.Equal("Ravi", CStr(Masters.Rows("select crmname from tblrmutimaster where crmcode = '1'").Rows(0)(0)))
            Assert.Contains("Ravi", Masters.Click(screen, "Excel"))

            Masters.Click(screen, "Delete")
            Assert.Equal(0, Masters.Rows("select 1 from tblrmutimaster where crmcode = '1'").Rows.Count)
        Finally
            Masters.Leave(opened)
            execute.Invoke(Nothing, {"delete from ldbo.tblbranchclientlimit where cbranchcode = 'RMB'"})
        End Try
    End Sub

    ''' <summary>An RM being added whose relieving date is left before any joining date is typed: no check, no crash.</summary>
    <Fact>
    Public Sub RmMasterTakesARelievingDateBeforeTheJoiningDate()
        Dim opened = Masters.Opened("mnuUTIRMMaster", "FrmutiRmmaster")
        Try
            Masters.Click(opened.Screen, "Add")
            Dim relieving = CType(Masters.Member(opened.Screen, "dtxtRelievingdate"), DevExpress.XtraEditors.BaseEdit)
            relieving.EditValue = New Date(2026, 3, 31)
            Assert.Empty(Masters.Doing(Sub() GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(relieving, {EventArgs.Empty})))
        Finally
            Masters.Leave(opened)
        End Try
    End Sub

    ''' <summary>User Level Setting, User Group Master and the three approvals open from their menu items and close on Exit.</summary>
    <Theory>
    <InlineData("mnuUtiuserlevel", "frmUtiUserMenuRole")>
    <InlineData("mnuUtiUserGroupMast", "frmutigroupmaster")>
    <InlineData("mnuutiGroupVerify", "frmutiusergroupverify")>
    <InlineData("mnuutiProfileVerify", "frmutiusergroupverify")>
    <InlineData("mnuutiUserlevelVerify", "frmutiusergroupverify")>
    Public Sub ScreenOpensFromItsMenuItemAndExits(item As String, screenName As String)
        Dim opened = Masters.Opened(item, screenName)
        Try
            Assert.False(opened.Button.Enabled)
            Masters.Click(opened.Screen, "Exit")
            Assert.True(opened.Screen.IsDisposed)
        Finally
            Masters.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' User Level Setting adds a user: Add, the user's id, name, password (twice) and approved group, Save; the user
    ''' waits for approval in tblutiuser and has a login. Browse finds the user, Edit renames it, Excel lists it, Delete
    ''' drops it with its login.
    ''' </summary>
    <Fact>
    Public Sub UserLevelSettingAddsAUserForApproval()
        Dim opened = Masters.Opened("mnuUtiuserlevel", "frmUtiUserMenuRole")
        Dim screen = opened.Screen
        Try
            ' The first user by id: the seeded companies' users (db/161_companies.sql) come before CCMADMIN.
            Assert.Equal("CCM0001", CStr(Masters.Member(screen, "ctxtUserID").Text))
            Masters.Click(screen, "Add")
            ' Leaving the group box on a group not yet approved (BROPS, db/172_user_approvals.sql) keeps the user in it.
            Dim group = CType(Masters.Member(screen, "leGroup"), DevExpress.XtraEditors.BaseEdit)
            group.EditValue = "BROPS"
            Dim leaving As New System.ComponentModel.CancelEventArgs()
            Dim told = Masters.Doing(Sub() GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(group, {leaving}), DialogResult.OK)
            Assert.True(leaving.Cancel, String.Join("|", told))
            Masters.Type(screen, "ctxtUserID", "UTIUSR27")
            Masters.Type(screen, "ctxtUserName", "Meera")
            Masters.Type(screen, "ctxtPassword", "Pass1234")
            Masters.Type(screen, "ctxtReEnterPassword", "Pass1234")
            CType(Masters.Member(screen, "leGroup"), DevExpress.XtraEditors.BaseEdit).EditValue = "ADMIN"
            Dim saved = Masters.Click(screen, "Save")
            Assert.True(saved.Any(Function(m) m.Contains("Saved Successfully")), String.Join("|", saved))
            Dim user = Masters.Rows("select cusername, capproved, cgroupid from tblutiuser where cuserid = 'UTIUSR27'").Rows(0)
            Assert.Equal({"Meera", "N", "ADMIN"}, user.ItemArray.Select(Function(v) CStr(v)))
            Assert.Equal(1, Masters.Rows("select 1 from pg_roles where rolname = 'utiusr27'").Rows.Count)

            Masters.Click(screen, "Browse", pick:="UTIUSR27")
            Masters.Click(screen, "Edit")
            Masters.Type(screen, "ctxtUserName", "Meera Iyer")
            Dim changed = Masters.Click(screen, "Save")
            Assert.True(changed.Any(Function(m) m.Contains("Saved Successfully")), String.Join("|", changed))
            Assert.Equal("Meera Iyer", CStr(Masters.Rows("select cusername from tblutiuser where cuserid = 'UTIUSR27'").Rows(0)(0)))
            Assert.Contains("Meera Iyer", Masters.Click(screen, "Excel"))
            Masters.Click(screen, "Delete")
            Assert.Equal(0, Masters.Rows("select 1 from tblutiuser where cuserid = 'UTIUSR27'").Rows.Count)
            Assert.Equal(0, Masters.Rows("select 1 from pg_roles where rolname = 'utiusr27'").Rows.Count)
        Finally
            Masters.Leave(opened)
            Execute("delete from tblutiuser where cuserid = 'UTIUSR27'")
        End Try
    End Sub

    ''' <summary>
    ''' The group, user level and profile approvals list what waits for approval; the user ticks one and saves: the
    ''' screen's file goes by FTP to the approval procedure and the group (user, profile) is approved.
    ''' </summary>
    <Theory>
    <InlineData("mnuutiGroupVerify", "tblutigroup", "cgroupid", "GRP27")>
    <InlineData("mnuutiUserlevelVerify", "tblutiuser", "cuserid", "USR27A")>
    <InlineData("mnuutiProfileVerify", "tblutioraprofile", "cprofileid", "PRF27")>
    Public Sub ApprovalApprovesTheTickedRow(item As String, table As String, key As String, id As String)
        Using New AdminUtilitiesTests.FtpReceiver()
            Dim menu = Masters.LoggedInMenu()
            LoginTests.Answering(Sub() menu.Dispose())
            Dim execute = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_Execute", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
            execute.Invoke(Nothing, {$"insert into {table} ({key}, capproved) values ('{id}', 'N')"})
            Dim opened = Masters.Opened(item, "frmutiusergroupverify")
            Dim screen = opened.Screen
            Try
                Dim view As DevExpress.XtraGrid.Views.Grid.GridView = Masters.Member(screen, "grvwClient")
                view.SetRowCellValue(Enumerable.Range(0, view.RowCount).Single(Function(r) CStr(view.GetRowCellValue(r, "CUSERGROUPID")) = id), "NSELECTED", 1D)
                Dim saved = Masters.Click(screen, "Save")
                Assert.True(saved.Any(Function(m) m.Contains("Updated Successfully")), String.Join("|", saved))
                Assert.Equal("Y", CStr(Masters.Rows($"select capproved from {table} where {key} = '{id}'").Rows(0)(0)))
            Finally
                Masters.Leave(opened)
                execute.Invoke(Nothing, {$"delete from {table} where {key} = '{id}'"})
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' User Profile Setting opens from its menu item with the profile's inputs, the expected values offered in its combo
    ''' boxes; closing it gives its menu item back.
    ''' </summary>
    <Fact>
    Public Sub UserProfileSettingOpensAndClosingGivesItsItemBack()
        Dim opened = Masters.Opened("mnuUtiuserprofile", "FrmOracleProfile")
        Try
            Assert.False(opened.Button.Enabled)
            Dim lifetime = CType(opened.Screen.Controls.Find("cboeditPwdLifetime", True).Single(), DevExpress.XtraEditors.ComboBoxEdit)
            Assert.Equal({"DEFAULT", "UNLIMITED"}, lifetime.Properties.Items.Cast(Of Object)().Select(Function(i) CStr(i)))
            LoginTests.Answering(Sub() opened.Screen.Close())
            Assert.True(opened.Button.Enabled)
        Finally
            Masters.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' F2 on the bank master's name opens the bulk master picker with the bank accounts not yet in the master; the
    ''' user ticks two and saves them, each with the next code, and closes the picker.
    ''' </summary>
    <Fact>
    Public Sub BulkPickerAddsTheTickedBanks()
        Dim opened = Masters.Opened("mnuutibank", "frmUtiBankMast")
        Dim screen = opened.Screen
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 300}
        Dim saving = False
        Dim waiting As New List(Of String)
        ' The bank accounts the master doesn't hold yet (other tests may have added some); the user ticks two.
        Dim free = Masters.Rows("select fibsacct from bankaccts where fibsacct not in (select cbankname from tblutibankmast) order by 1").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToList()
        Dim ticked = free.Take(2).ToList()
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                                   If f.GetType().Name = "frmAddBulkMasters" AndAlso Not saving Then
                                       saving = True
                                       Dim view As DevExpress.XtraGrid.Views.Grid.GridView = Masters.Member(f, "grvwSelect")
                                       shown.Add(String.Join(",", Enumerable.Range(0, view.RowCount).Select(Function(r) CStr(view.GetRowCellValue(r, "Name"))).OrderBy(Function(n) n)))
                                       ' The wait window that the picker showed while it loaded is gone once it is open.
                                       waiting.AddRange(Application.OpenForms.OfType(Of WindowsApplication1.WaitForm)().Where(Function(w) w.Visible).Select(Function(w) w.Caption))
                                       For Each r In Enumerable.Range(0, view.RowCount).Where(Function(x) ticked.Contains(CStr(view.GetRowCellValue(x, "Name"))))
                                           view.SetRowCellValue(r, "Select", 1D)
                                       Next
                                       ' Save shows its message modally: the click runs after this tick, as the user's does.
                                       Dim save As Button = Masters.Member(f, "btnSave")
                                       f.BeginInvoke(Sub()
                                                         save.PerformClick()
                                                         CType(Masters.Member(f, "btnExit"), Button).PerformClick()
                                                     End Sub)
                                   ElseIf f.GetType().Name <> "frmAddBulkMasters" Then
                                       Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                       shown.Add(If(text IsNot Nothing, CStr(text.GetValue(f)), f.Text))
                                       f.DialogResult = DialogResult.OK
                                       f.Close()
                                   End If
                               Next
                           End Sub
        Try
            Masters.Click(screen, "Add")
            Dim name As Control = Masters.Member(screen, "ctxtBankName")
            t.Start()
            screen.GetType().GetMethod("ctxtBankName_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screen, {name, New KeyEventArgs(Keys.F2)})
            t.Stop()
            Assert.Equal(2, ticked.Count)
            Assert.Equal({String.Join(",", free), "Records Inserted Successfully"}, shown)
            Assert.Empty(waiting)
            Assert.Equal(ticked, Masters.Rows($"select cbankname from tblutibankmast where cbankname in ('{ticked(0)}', '{ticked(1)}') order by 1").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
        Finally
            t.Stop()
            Masters.Leave(opened)
        End Try
    End Sub

End Class

Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The client master modification screen as frmMenu opens it for
' the seeded user after the HO login, against the local database (db/start.sh, db/130_clmast_modification.sql). Needs an
' X display.
Partial Public Class ClmastModificationTests
    ''' <summary>Logs in, clicks the menu item as the user does (frmMenu's own handler opens the screen) and gives the screen and the messages it showed.</summary>
    Private Shared Function OpenFromMenu(item As String, ByRef shown As List(Of String)) As Form
        OtherMastersTests.LogIn(item)
        Dim menu As New WindowsApplication1.frmMenu()
        Dim screen As Form = Nothing
        shown = LoginTests.Answering(Sub()
                                         menu.Show()
                                         Dim barItem = CType(menu.GetType().GetField("_" & item, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(menu), DevExpress.XtraBars.BarItem)
                                         barItem.PerformClick()
                                         Application.DoEvents()
                                         screen = menu.MdiChildren.Single()
                                     End Sub)
        Return screen
    End Function

    Private Shared Sub Close(screen As Form)
        Dim menu = screen.MdiParent
        LoginTests.Answering(Sub()
                                 screen.Dispose()
                                 menu.Dispose()
                             End Sub)
    End Sub

    <Fact>
    Public Sub MenuItemOpensTheModificationScreen()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuclmastmodification", shown)
        Try
            Assert.Equal("frmClmastModification", opened.GetType().Name)
            Assert.True(opened.Visible)
            Assert.DoesNotContain(shown, Function(caption) caption.Contains("Application Error"))
        Finally
            Close(opened)
        End Try
    End Sub

    ''' <summary>The toolbar's Edit asks for a client first (CheckClientSelected, its own message) and leaves Save off.</summary>
    <Fact>
    Public Sub EditWithoutAClientAsksForOne()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuclmastmodification", shown)
        Try
            Dim menuBar = CType(screen.GetType().GetField("_brMainMenu", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), DevExpress.XtraBars.BarManager)
            Dim edit = menuBar.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(item) item.Name = "Edit")
            Dim save = menuBar.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(item) item.Name = "Save")
            Assert.Equal({"ZENSATRO - Client Modification"}, LoginTests.Answering(Sub() edit.PerformClick()))
            Assert.False(save.Enabled)
        Finally
            Close(screen)
        End Try
    End Sub

    ''' <summary>A client of the client master (common client 13001, L&amp;D firm F30, branch B30, CCMADMIN's common branch HO)
    ''' with a contact change request its branch verified (13001) and one just punched (13002), each with its proposed
    ''' contact; the tests' own rows, taken away again by <see cref="DropClientRequests"/>.</summary>
    Private Shared Sub SeedClientRequests()
        For Each row In {"tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype, cclientstatus, ccommonbranchcode) values (13001, 'CM13001', 'MODIFICATION CLIENT', 1, 'T', 'HO')",
                         "tblcldetails (ncommonclientnumber, cclientfirstname, cclientlastname, cpannumber, cmobilenumber, cemailaddress) values (13001, 'MODIFICATION', 'CLIENT', 'MODZZ1301K', '9000013001', 'client13001@example.com')",
                         "tblldcldetails (ncommonclientnumber, cfirmnumber, cbranchcode, cowncode, cterminalid) values (13001, 'F30', 'B30', 'LD13001', 'UCC13001')",
                         "tblldcldpbank (ncommonclientnumber, cfirmnumber, cbranchcode, cuccclientcategory) values (13001, 'F30', 'B30', 'Individual')",
                         "tblclupdate (ntrannumber, ncommonclientnumber, cpcrrequestno, cformnumber, cclientcode, cfirmnumber, cbranchcode, cstatusflag, ccontactflag, dtrandate, nserialno) values (13001, 13001, 'PCR013001', 'CM13001', 'CM13001', 'F30', 'B30', 'B', 'Y', current_date, 13001), (13002, 13001, 'PCR013002', 'CM13001', 'CM13001', 'F30', 'B30', 'A', 'Y', current_date, 13001)",
                         "tblclupdaterequest (ntrannumber, ncommonclientnumber, nreqtype, cfirmnumber, cbranchcode, cstatusflag, cusername) values (13001, 13001, 4, 'F30', 'B30', 'B', 'CCMADMIN'), (13002, 13001, 4, 'F30', 'B30', 'A', 'CCMADMIN')",
                         "tblcladdressupdated (ntrannumber, ncommonclientnumber, cfirmnumber, cmobilenumber, cemailaddress, cmobilerelation, cemailrelation, cfamilyflag) values (13001, 13001, 'F30', '9000013111', 'client13001@example.com', 'Self', 'Self', 'Y'), (13002, 13001, 'F30', '9000013222', 'client13001@example.com', 'Self', 'Self', 'Y')",
                         "tblcldetailsupdated (ntrannumber, ncommonclientnumber, cfirmnumber, neconfirmation, cpannumber) values (13001, 13001, 'F30', 1, 'MODZZ1301K'), (13002, 13001, 'F30', 1, 'MODZZ1301K')"}
            ReportsTests.Execute("insert into " & row)
        Next
    End Sub

    Private Shared Sub DropClientRequests()
        For Each table In {"tblclmast", "tblcldetails", "tblldcldetails", "tblldcldpbank", "tblclupdate", "tblclupdaterequest", "tblcladdressupdated", "tblcldetailsupdated", "tblpcrchangedetails", "tblclupdateaudit", "tblclupdaterequestaudit"}
            ReportsTests.Execute("delete from " & table & " where ncommonclientnumber = 13001")
        Next
    End Sub

    Private Shared Function RequestStatus(tran As Integer) As String
        Return CStr(OtherMastersTests.Rows("select cstatusflag from tblclupdaterequest where ntrannumber = " & tran).Rows(0)(0))
    End Function

    ''' <summary>
    ''' At H.O. Browse finds a client's contact change request (13001, verified at its branch), Edit opens it and Save
    ''' with "Verified At H.O." verifies it; after Edit again, "Update In LD" updates it and the client master holds the
    ''' request's mobile number. With no option Save asks for one (the screen's own message); a punched request (13002)
    ''' is rejected with its remark.
    ''' </summary>
    <Fact>
    Public Sub HeadOfficeVerifiesUpdatesAndRejectsAClientsRequests()
        Dim opened = OtherMastersTests.Opened("mnuclmastmodification", "frmClmastModification")
        Try
            SeedClientRequests()
            Dim screen = opened.Screen
            Dim lookup = Function(name As String) CType(OtherMastersTests.Member(screen, name), DevExpress.XtraEditors.LookUpEdit)
            Assert.Equal({"Browse : Client Details Modification HOBR"}, OtherMastersTests.Click(screen, "Browse", pick:="13001"))
            Assert.Equal("MODIFICATION CLIENT", CStr(OtherMastersTests.Member(screen, "ctxtClientName").Text))
            Assert.True(CType(OtherMastersTests.Member(screen, "chkContactDetails"), DevExpress.XtraEditors.CheckEdit).Checked)
            Assert.Empty(OtherMastersTests.Click(screen, "Edit"))
            lookup("leoption").EditValue = ""
            Assert.Equal({"Please select Option"}, OtherMastersTests.Click(screen, "Save"))
            lookup("leoption").EditValue = "Verified At H.O."
            Assert.Equal({" Do You Want To Save ?   ", "Request 13001 verified at H.O."}, OtherMastersTests.Click(screen, "Save"))
            Assert.Equal("V", RequestStatus(13001))
            OtherMastersTests.Click(screen, "Edit")
            lookup("leoption").EditValue = "Update In LD"
            Assert.Contains("Request 13001 updated", OtherMastersTests.Click(screen, "Save"))
            Assert.Equal("T", RequestStatus(13001))
            Assert.Equal("9000013111", CStr(OtherMastersTests.Rows("select cmobilenumber from tblcldetails where ncommonclientnumber = 13001").Rows(0)(0)))

            OtherMastersTests.Click(screen, "Browse", pick:="13002")
            OtherMastersTests.Click(screen, "Edit")
            lookup("leoption").EditValue = "Rejection At H.O."
            OtherMastersTests.Type(screen, "ctxtRejectionRemark", "Signature differs")
            Assert.Contains("Request 13002 rejected", OtherMastersTests.Click(screen, "Save"))
            Assert.Equal("R", RequestStatus(13002))
            Assert.Equal("Signature differs", CStr(OtherMastersTests.Rows("select crejectremark from tblclupdaterequest where ntrannumber = 13002").Rows(0)(0)))
            ' Clear forgets the client (the screen keeps it in shared fields); Exit asks and closes the screen.
            OtherMastersTests.Click(screen, "clear")
            Assert.Equal({"Do You Want To Exit"}, OtherMastersTests.Click(screen, "Exit"))
            Assert.True(screen.IsDisposed)
        Finally
            If Not opened.Screen.IsDisposed Then OtherMastersTests.Doing(Sub() OtherMastersTests.Buttons(opened.Screen).Single(Function(i) i.Name = "clear").PerformClick())
            OtherMastersTests.Leave(opened)
            DropClientRequests()
        End Try
    End Sub

    ''' <summary>
    ''' At H.O. a punched contact request (13002) is punched again with a changed mobile number: Save writes the screen's
    ''' files, sends them by FTP to the import folder and SP_PROFILEUPDATE keeps the change (old and new number) as the
    ''' request's next entry and the new number as its proposed contact.
    ''' </summary>
    <Fact>
    Public Sub HeadOfficePunchKeepsAChangedMobileNumberInTheRequest()
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Dim opened = OtherMastersTests.Opened("mnuclmastmodification", "frmClmastModification")
            Try
                SeedClientRequests()
                Dim screen = opened.Screen
                OtherMastersTests.Click(screen, "Browse", pick:="13002")
                Assert.Empty(OtherMastersTests.Click(screen, "Edit"))
                CType(OtherMastersTests.Member(screen, "leoption"), DevExpress.XtraEditors.LookUpEdit).EditValue = "Punch"
                Dim contact = screen.GetType().GetField("loUsrcontactDetails").GetValue(screen)
                Dim mobile = CType(contact.GetType().GetProperty("ctxtMobile", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(contact), DevExpress.XtraEditors.TextEdit)
                mobile.Text = "9000013333"
                Assert.Empty(OtherMastersTests.Doing(Sub() GetType(Control).GetMethod("OnValidating", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(mobile, {New System.ComponentModel.CancelEventArgs()})))
                Assert.Equal({" Do You Want To Save ?   ", "Request 13002 saved for client CM13001"}, OtherMastersTests.Click(screen, "Save"))
                Assert.Contains(ftp.Received, Function(f) f.StartsWith("ChangesDetails"))
                Dim change = OtherMastersTests.Rows("select cfieldname, coldvalue, cnewvalue from tblpcrchangedetails where ntrannumber = 13002").Rows.Cast(Of DataRow)().Single(Function(r) CStr(r(0)) = "Mobile Number")
                Assert.Equal({"9000013222", "9000013333"}, {CStr(change(1)), CStr(change(2))})
                Assert.Equal("9000013333", CStr(OtherMastersTests.Rows("select cmobilenumber from tblcladdressupdated where ntrannumber = 13002").Rows(0)(0)))
            Finally
                OtherMastersTests.Doing(Sub() OtherMastersTests.Buttons(opened.Screen).Single(Function(i) i.Name = "clear").PerformClick())
                OtherMastersTests.Leave(opened)
                DropClientRequests()
            End Try
        End Using
    End Sub

    ''' <summary>On a Branch login Edit, Browse and Save with "Verified At Branch" verify a punched request (13002) at
    ''' the branch through the service's host.</summary>
    <Fact>
    Public Sub BranchVerifiesAPunchedRequestThroughTheService()
        Using host = BranchLoginTests.StartedHost()
            Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
            Try
                opened = OtherMastersTests.Opened("mnuclmastmodification", "frmClmastModification", branch:=True)
                SeedClientRequests()
                Dim screen = opened.Screen
                Assert.Empty(OtherMastersTests.Click(screen, "Edit"))
                Assert.Equal({"Browse : Client Details Modification HOBR"}, OtherMastersTests.Click(screen, "Browse", pick:="13002"))
                CType(OtherMastersTests.Member(screen, "leoption"), DevExpress.XtraEditors.LookUpEdit).EditValue = "Verified At Branch"
                Assert.Equal({" Do You Want To Save ?   ", "Request 13002 verified at branch"}, OtherMastersTests.Click(screen, "Save"))
                Assert.Equal("B", RequestStatus(13002))
            Finally
                If opened.Screen IsNot Nothing Then DropClientRequests()
                GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If opened.Screen IsNot Nothing Then
                    OtherMastersTests.Doing(Sub() OtherMastersTests.Buttons(opened.Screen).Single(Function(i) i.Name = "Clear").PerformClick())
                    OtherMastersTests.Leave(opened)
                End If
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' On a Branch login New and Browse find a client whose inward form asks for a contact change; with its mobile number
    ''' changed and the form's scan uploaded, Save (Punch) sends the files and the zipped scan by FTP and SP_PROFILEUPDATE,
    ''' through the service's host, files the client's new request: punched, its contact change and its changes entry.
    ''' </summary>
    <Fact>
    Public Sub BranchPunchFilesANewContactChangeRequest()
        Dim scan = IO.Path.Combine(IO.Path.GetTempPath(), "CM13001FORM.JPG")
        Using image As New Drawing.Bitmap(8, 8)
            image.Save(scan, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Using host = BranchLoginTests.StartedHost(), ftp As New AdminUtilitiesTests.FtpReceiver()
            Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
            Try
                opened = OtherMastersTests.Opened("mnuclmastmodification", "frmClmastModification", branch:=True)
                SeedClientRequests()
                ReportsTests.Execute("delete from tblclupdate where ncommonclientnumber = 13001")
                ReportsTests.Execute("delete from tblclupdaterequest where ncommonclientnumber = 13001")
                ReportsTests.Execute("insert into tblclientinward (cclientcode, nserialno, cdoctype, cmodtype, cclientstatus) values ('CM13001', 13003, 9, '4', 'I')")
                ReportsTests.Execute("insert into tblccmkracldetails (ncommonclientnumber, nholder) values (13001, 1)")
                ReportsTests.Execute("update tblldcldetails set cfamilyflag = 'Y', cmobilefamily = 'Self', cemailfamily = 'Self' where ncommonclientnumber = 13001")
                Dim screen = opened.Screen
                OtherMastersTests.Click(screen, "New")
                Assert.Equal({"Browse : Client Details Modification Branch"}, OtherMastersTests.Click(screen, "Browse", pick:="13001"))
                Assert.True(CType(OtherMastersTests.Member(screen, "chkContactDetails"), DevExpress.XtraEditors.CheckEdit).Checked)
                Dim contact = screen.GetType().GetField("loUsrcontactDetails").GetValue(screen)
                Dim mobile = CType(contact.GetType().GetProperty("ctxtMobile", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(contact), DevExpress.XtraEditors.TextEdit)
                mobile.Text = "9000013444"
                Assert.Empty(OtherMastersTests.Doing(Sub() GetType(Control).GetMethod("OnValidating", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(mobile, {New System.ComponentModel.CancelEventArgs()})))
                Dim upload = CType(OtherMastersTests.Member(screen, "btnLoadDoc"), DevExpress.XtraEditors.ButtonEdit)
                OtherMastersTests.Doing(Sub() screen.GetType().GetMethod("btnLoadDoc_ButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(screen, {upload, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(upload.Properties.Buttons(0))}), file:=scan)
                Dim shown = OtherMastersTests.Click(screen, "Save")
                Dim request = OtherMastersTests.Rows("select ntrannumber, cstatusflag, nserialno from tblclupdate where ncommonclientnumber = 13001").Rows.Cast(Of DataRow)().Single()
                Assert.Equal({" Do You Want To Save ?   ", "Request " & CStr(request(0)) & " saved for client CM13001"}, shown)
                Assert.Equal({"A", "13003"}, {CStr(request(1)), CStr(request(2))})
                Assert.Equal(4, CInt(OtherMastersTests.Rows("select nreqtype from tblclupdaterequest where ntrannumber = " & CStr(request(0))).Rows(0)(0)))
                Assert.Equal("9000013444", CStr(OtherMastersTests.Rows("select cnewvalue from tblpcrchangedetails where ntrannumber = " & CStr(request(0)) & " and cfieldname = 'Mobile Number'").Rows(0)(0)))
                Assert.Contains(ftp.Received, Function(f) f.EndsWith(".zip"))
            Finally
                If opened.Screen IsNot Nothing Then
                    DropClientRequests()
                    ReportsTests.Execute("delete from tblclientinward where cclientcode = 'CM13001'")
                    ReportsTests.Execute("delete from tblccmkracldetails where ncommonclientnumber = 13001")
                End If
                GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If opened.Screen IsNot Nothing Then
                    OtherMastersTests.Doing(Sub() OtherMastersTests.Buttons(opened.Screen).Single(Function(i) i.Name = "Clear").PerformClick())
                    OtherMastersTests.Leave(opened)
                End If
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
                IO.File.Delete(scan)
            End Try
        End Using
    End Sub

    ''' <summary>On a Branch login New and Browse load the contact panel of a client with no KRA row (its mobile number).</summary>
    <Fact>
    Public Sub BranchBrowseLoadsTheContactOfAClientWithoutKraDetails()
        Using host = BranchLoginTests.StartedHost()
            Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
            Try
                opened = OtherMastersTests.Opened("mnuclmastmodification", "frmClmastModification", branch:=True)
                SeedClientRequests()
                ReportsTests.Execute("delete from tblclupdate where ncommonclientnumber = 13001")
                ReportsTests.Execute("delete from tblclupdaterequest where ncommonclientnumber = 13001")
                ReportsTests.Execute("insert into tblclientinward (cclientcode, nserialno, cdoctype, cmodtype, cclientstatus) values ('CM13001', 13003, 9, '4', 'I')")
                Dim screen = opened.Screen
                OtherMastersTests.Click(screen, "New")
                OtherMastersTests.Click(screen, "Browse", pick:="13001")
                Dim contact = screen.GetType().GetField("loUsrcontactDetails").GetValue(screen)
                Dim mobile = CType(contact.GetType().GetProperty("ctxtMobile", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(contact), DevExpress.XtraEditors.TextEdit)
                Assert.Equal("9000013001", mobile.Properties.AccessibleDescription)
            Finally
                If opened.Screen IsNot Nothing Then
                    DropClientRequests()
                    ReportsTests.Execute("delete from tblclientinward where cclientcode = 'CM13001'")
                End If
                GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If opened.Screen IsNot Nothing Then
                    OtherMastersTests.Doing(Sub() OtherMastersTests.Buttons(opened.Screen).Single(Function(i) i.Name = "Clear").PerformClick())
                    OtherMastersTests.Leave(opened)
                End If
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>Ticking Margin Trading again puts a fresh Other Details control on its page, docked to fill it, and
    ''' disposes the one it replaces.</summary>
    <Fact>
    Public Sub TickingMarginTradingAgainDocksTheNewOtherDetailsAndDisposesTheOld()
        Dim opened = OtherMastersTests.Opened("mnuclmastmodification", "frmClmastModification")
        Try
            Dim screen = opened.Screen
            Dim box = CType(OtherMastersTests.Member(screen, "chkMarginTrading"), DevExpress.XtraEditors.CheckEdit)
            Dim shown = Function() CType(screen.GetType().GetField("lousrOtherDetails").GetValue(screen), Control)
            OtherMastersTests.Doing(Sub() box.Checked = True)
            Dim first = shown()
            OtherMastersTests.Doing(Sub() box.Checked = False)
            OtherMastersTests.Doing(Sub() box.Checked = True)
            Assert.True(first.IsDisposed)
            Assert.Same(shown(), CType(OtherMastersTests.Member(screen, "tbpageOtherdetails"), Control).Controls.Cast(Of Control)().Single())
            Assert.Equal(DockStyle.Fill, shown().Dock)
        Finally
            OtherMastersTests.Doing(Sub() OtherMastersTests.Buttons(opened.Screen).Single(Function(i) i.Name = "clear").PerformClick())
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>A firm's user-defined labels 1 and 3 (no 2) each get their caption, placed by their label number.</summary>
    <Fact>
    Public Sub UserDefinedLabelsArePlacedByTheirNumber()
        Dim opened = OtherMastersTests.Opened("mnuclmastmodification", "frmClmastModification")
        Try
            ReportsTests.Execute("insert into ldbo.tblmasterlabelidentifier (clabelidentifier, cdatatype, nlabelnumber, cfirmnumber) values ('First', 'Character', 1, 'T23'), ('Third', 'Character', 3, 'T23')")
            Dim screen = opened.Screen
            OtherMastersTests.Doing(Sub() screen.GetType().GetMethod("ShowLabelidentifier").Invoke(screen, {"T23"}))
            Dim labels = screen.GetType().GetField("lousruserdefined").GetValue(screen)
            Dim caption = Function(name As String) CType(labels.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(labels), Control).Text
            Assert.Equal("  " & "First".PadRight(20), caption("LabelControl89"))
            Assert.Equal("  " & "Third".PadRight(20), caption("LabelControl163"))
        Finally
            ReportsTests.Execute("delete from ldbo.tblmasterlabelidentifier where cfirmnumber = 'T23'")
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Leaving the contact panel's STD code box with a code of zeros shows the message and keeps the user in the box.</summary>
    <Fact>
    Public Sub AnStdCodeOfZerosKeepsTheUserInTheBox()
        Dim opened = OtherMastersTests.Opened("mnuclmastmodification", "frmClmastModification")
        Try
            Dim contact = opened.Screen.GetType().GetField("loUsrcontactDetails").GetValue(opened.Screen)
            Dim std = CType(contact.GetType().GetProperty("ctxtStdCode", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(contact), DevExpress.XtraEditors.TextEdit)
            std.Text = "000"
            Dim leaving As New System.ComponentModel.CancelEventArgs()
            Assert.Equal({"Invalid STD Code"}, OtherMastersTests.Doing(Sub() GetType(Control).GetMethod("OnValidating", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(std, {leaving})))
            Assert.True(leaving.Cancel)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>The nominee tab's birth date shows as the date, in the stored dd/MM/yyyy form, and its pin code box
    ''' takes digits only.</summary>
    <Fact>
    Public Sub NomineeBirthDateShowsTheDateAndPinCodeTakesDigitsOnly()
        Using nominee As New WindowsApplication1.usrNomineeDetails()
            Dim part = Function(name As String) nominee.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(nominee)
            Dim birth = CType(part("ddpNomDOB"), DevExpress.XtraEditors.DateEdit)
            birth.DateTime = New Date(2000, 5, 12)
            Assert.Equal(New Date(2000, 5, 12).ToString("dd/MM/yyyy"), birth.Text)
            Assert.False(CType(part("ntxtNomPinCode"), DevExpress.XtraEditors.TextEdit).Properties.Mask.Accepts("4000A1", True))
        End Using
    End Sub
End Class

Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The PCR screens of group A2-clmast-modification-PCR as the menu opens them for the seeded user after an HO login,
' against the local database (db/start.sh, db/131_pcr.sql). Needs an X display.
Partial Public Class ClmastModificationTests
    Private Const PcrHidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Private Shared Function PcrMember(target As Object, name As String) As Object
        Dim t = target.GetType()
        Dim p = t.GetProperty(name, PcrHidden)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return t.GetField(name, PcrHidden).GetValue(target)
    End Function

    ''' <summary>Logs the seeded user in (HO) through frmLogin's own code and opens frmMenu.</summary>
    Private Shared Function PcrLoggedInMenu() As WindowsApplication1.frmMenu
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            LoginTests.Answering(Sub() ok = login.OnLoginLoad() AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate())
            Assert.True(ok)
        End Using
        Dim menu As New WindowsApplication1.frmMenu()
        LoginTests.Answering(Sub() menu.Show())
        Return menu
    End Function

    ''' <summary>Clicks a menu item of frmMenu and gives the screen it opened.</summary>
    Private Shared Function PcrOpen(Of T As Form)(menu As WindowsApplication1.frmMenu, item As String) As T
        Dim shown = LoginTests.Answering(Sub() CType(PcrMember(menu, item), DevExpress.XtraBars.BarItem).PerformClick())
        Application.DoEvents()
        Assert.Empty(shown)
        Return menu.MdiChildren.OfType(Of T)().Last()
    End Function

    ''' <summary>Runs the action answering Yes to each question the program asks; gives the texts it showed.</summary>
    Private Shared Function PcrAnsweringYes(action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                   ' Mono's message box draws its text, which it holds in msgbox_text.
                                   Dim text = f.GetType().GetField("msgbox_text", PcrHidden)
                                   shown.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                                   Dim yes = PcrControls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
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

    Private Shared Iterator Function PcrControls(c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each inner In PcrControls(child)
                Yield inner
            Next
        Next
    End Function

    ''' <summary>Clicks the screen's toolbar button with this name (LDToolBar's buttons on its BarManager).</summary>
    Private Shared Sub PcrToolbar(screen As Form, barManager As String, name As String)
        Dim manager = CType(PcrMember(screen, barManager), DevExpress.XtraBars.BarManager)
        manager.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = name).PerformClick()
    End Sub

    Private Shared Sub PcrExecute(sql As String)
        GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_Execute", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Nothing, {sql})
    End Sub

    ''' <summary>The PCR group master groups a request type under a form type: the saved pair shows in its grid.</summary>
    <Fact>
    Public Sub PcrGroupMasterGroupsARequestTypeUnderAFormType()
        Using menu = PcrLoggedInMenu()
            Try
                Dim screen = PcrOpen(Of WindowsApplication1.frmPcrGroupingMaster)(menu, "mnuPCRGroupMaster")
                CType(PcrMember(screen, "leformtype"), DevExpress.XtraEditors.LookUpEdit).EditValue = "2"
                CType(PcrMember(screen, "lerequesttype"), DevExpress.XtraEditors.LookUpEdit).EditValue = 131D
                Assert.Equal({"Do You Want To Save"}, PcrAnsweringYes(Sub() PcrToolbar(screen, "BarManagerFormRequest", "Save")))
                Dim grid = CType(PcrMember(screen, "grvwformrequesttype"), DevExpress.XtraGrid.Views.Grid.GridView)
                Assert.Contains(Enumerable.Range(0, grid.RowCount), Function(r) CStr(grid.GetRowCellValue(r, "Request Type")) = "PCR Group Request" AndAlso CStr(grid.GetRowCellValue(r, "Form Type")) = "BANK CHANGE FORM")
                Assert.Equal({"Do You Want To Close"}, PcrAnsweringYes(Sub() PcrToolbar(screen, "BarManagerFormRequest", "Exit")))
                Assert.True(screen.IsDisposed)
            Finally
                PcrExecute("update tblclrequestdesc set nformno = null where nrequestno = 131")
            End Try
        End Using
    End Sub

    ''' <summary>The PCR request master confirms the request types ticked in its grid and shows them ticked again.</summary>
    <Fact>
    Public Sub PcrRequestMasterConfirmsTheTickedRequestTypes()
        Using menu = PcrLoggedInMenu()
            Try
                Dim screen = PcrOpen(Of WindowsApplication1.frmRequestDescription)(menu, "mnuPCRRequestMaster")
                Dim rows = Function() CType(PcrMember(screen, "lodatatable"), DataTable).Rows.Cast(Of DataRow)()
                rows().Single(Function(r) CInt(r("RequestNo")) = 132)("Confirm") = "Y"
                Assert.Equal({"Record Updated Sucessfully"}, PcrAnsweringYes(Sub() PcrToolbar(screen, "brMainMenu", "Save")))
                Assert.Equal("Y", rows().Single(Function(r) CInt(r("RequestNo")) = 132)("Confirm"))
                Assert.Equal({"Do You Want To Exit"}, PcrAnsweringYes(Sub() PcrToolbar(screen, "brMainMenu", "Exit")))
            Finally
                PcrExecute("update tblclrequestdesc set cconfirm = 'N' where nrequestno = 132")
            End Try
        End Using
    End Sub

    ''' <summary>The Dalvezo bulk search refuses an empty PAN and finds the client of the PAN typed in the client master.</summary>
    <Fact>
    Public Sub DalvezoBulkSearchFindsTheClientOfAPan()
        Dim client = {"tblclmast (ncommonclientnumber, cclientcode, cclientname) values (1310, 'PCR1310', 'PCR SEARCH CLIENT')",
                      "tblcldetails (ncommonclientnumber, cpannumber, cclientcity) values (1310, 'PCRZZ1310K', 'MUMBAI')",
                      "tblldcldetails (ncommonclientnumber, cfirmnumber, cowncode) values (1310, 'F31', 'PCR1310')",
                      "tblldcldpbank (ncommonclientnumber, cfirmnumber, cbranchcode) values (1310, 'F31', 'B31')",
                      "tblldclcontactinfo (ncommonclientnumber, cfirmnumber) values (1310, 'F31')",
                      "tblldcldocuments (ncommonclientnumber, cpassportno) values (1310, 'P1310')",
                      "tblldclcostinfo (ncommonclientnumber, cstatus) values (1310, 'A')"}
        Using menu = PcrLoggedInMenu()
            Try
                For Each row In client
                    PcrExecute("insert into " & row)
                Next
                Dim screen = PcrOpen(Of WindowsApplication1.FrmDalvezoBulkSearch)(menu, "mnuDalvezoBulkSearch")
                CType(PcrMember(screen, "RadioGroup1"), DevExpress.XtraEditors.RadioGroup).SelectedIndex = 0
                Dim search = CType(PcrMember(screen, "BtnSearch"), DevExpress.XtraEditors.SimpleButton)
                Assert.Equal({"Pan Number Cannot be left Blank ."}, PcrAnsweringYes(Sub() search.PerformClick()))
                CType(PcrMember(screen, "cTxtPanNumber"), DevExpress.XtraEditors.TextEdit).Text = "PCRZZ1310K"
                Assert.Empty(PcrAnsweringYes(Sub() search.PerformClick()))
                Dim grid = CType(PcrMember(screen, "grVwSearchName"), DevExpress.XtraGrid.Views.Grid.GridView)
                Assert.Equal(1, grid.RowCount)
                Assert.Equal({"PCR1310", "PCR SEARCH CLIENT", "B31", "P1310", "MUMBAI"}, {"ClientCode", "ClientName", "BranchCode", "PassportNumber", "City"}.Select(Function(c) CStr(grid.GetRowCellValue(0, c))))
                Assert.Equal({"Do you want to Exit."}, PcrAnsweringYes(Sub() PcrToolbar(screen, "BarManager1", "Exit")))
            Finally
                For Each row In client
                    PcrExecute("delete from " & row.Split(" "c)(0) & " where ncommonclientnumber = 1310")
                Next
            End Try
        End Using
    End Sub

    ''' <summary>The Dalvezo series block adds a code's blocked range, finds it again with Browse and deletes it.</summary>
    <Fact>
    Public Sub DalvezoSeriesBlockAddsFindsAndDeletesARange()
        Dim block = OtherMastersTests.Opened("mnuDalvezoSeriesBlock", "frmDalvezoBlockSeries")
        Try
            Dim screen = block.Screen
            CdslNsdlMastersTests.Press(screen, "Add")
            OtherMastersTests.Type(screen, "ctxtSeriesCode", "PCRS1")
            CType(OtherMastersTests.Member(screen, "spnStartRange"), DevExpress.XtraEditors.SpinEdit).Value = 100
            CType(OtherMastersTests.Member(screen, "spnEndRange"), DevExpress.XtraEditors.SpinEdit).Value = 200
            Assert.Contains("Record Saved Successfully.", CdslNsdlMastersTests.Press(screen, "Save"))
            Dim saved = OtherMastersTests.Rows("select nid, coption, nstartrange, nendrange from tblrgrblockseries where cseriescode = 'PCRS1'")
            Assert.Equal({"INV", "100", "200"}, {CStr(saved.Rows(0)("coption")), CInt(saved.Rows(0)("nstartrange")).ToString(), CInt(saved.Rows(0)("nendrange")).ToString()})
            OtherMastersTests.Type(screen, "ctxtSeriesCode", "")
            CdslNsdlMastersTests.Press(screen, "Browse", pick:=CInt(saved.Rows(0)("nid")).ToString())
            Assert.Equal("PCRS1", OtherMastersTests.Member(screen, "ctxtSeriesCode").Text)
            Assert.Contains("Record Deleted Successfully.", CdslNsdlMastersTests.Press(screen, "Delete"))
            Assert.Equal(0, OtherMastersTests.Rows("select nid from tblrgrblockseries where cseriescode = 'PCRS1'").Rows.Count)
        Finally
            OtherMastersTests.Leave(block)
            PcrExecute("delete from tblrgrblockseries where cseriescode = 'PCRS1'")
        End Try
    End Sub
End Class

Imports System.Windows.Forms
Imports Xunit

' The CDSL and NSDL masters as frmMenu opens them for the seeded user after the HO
' login, driven through their own toolbars against the local database (db/start.sh, db/125_cdsl_masters.sql).
' Needs an X display. The helpers are OtherMastersTests' (Opened, Doing, Click, Member, Type, Rows, Leave).
Partial Public Class CdslNsdlMastersTests
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    <Theory>
    <InlineData("mnuCDSLBranch", "FrmCDSLBranchMaster")>
    <InlineData("mnunsdlbranch", "FrmCDSLBranchMaster")>
    <InlineData("mnuCDSLCourierMaster", "FrmCDSLCourierMaster")>
    <InlineData("mnuNSDLCourierMaster", "FrmCDSLCourierMaster")>
    <InlineData("mnuCDSLDebarredEntityMast", "FrmCDSLDebarredEntityMaster")>
    <InlineData("mnuCDSLDebarredEntityMaster", "FrmCDSLDebarredEntityMaster")>
    <InlineData("mnuNSDLDebarredMaster", "FrmCDSLDebarredEntityMaster")>
    <InlineData("mnuCDSLDepositoryMaster", "FrmCDSLDepositoryMaster")>
    <InlineData("mnuCDSLFamily", "FrmCDSLFamilymaster")>
    <InlineData("mnunsdlfamily", "FrmCDSLFamilymaster")>
    <InlineData("mnuCDSLGeneralAccount", "FrmCDSLGeneralAccount")>
    <InlineData("mnuNSDLGeneralAccount", "FrmCDSLGeneralAccount")>
    <InlineData("mnuCDSLGroupMaster", "FrmCDSLGroupMaster")>
    <InlineData("mnuCDSLPromotersMast", "frmCDSLPromotersDefMasters")>
    <InlineData("mnuNSDLPromotersMaster", "frmCDSLPromotersDefMasters")>
    <InlineData("mnucdslregion", "FrmCDSLRegionMaster")>
    <InlineData("MnuCDSLRejectioMaster", "frmCDSLRejectionMaster")>
    <InlineData("mnuNSDLRejectionMast", "frmCDSLRejectionMaster")>
    <InlineData("mnuCDSLRemissier", "FrmCDSLRemissierMaster")>
    <InlineData("mnuCDSLSMSMessageDetails", "FrmCDSLSMSMessageDetails")>
    <InlineData("mnuCDSLSmsProvider", "FrmCDSLSmsProvider")>
    <InlineData("mnuCDSLSubFamily", "FrmCDSLSubFamily")>
    <InlineData("mnucdslzonal", "FrmCDSLZonalmaster")>
    <InlineData("mnuNSDLGroupMaster", "FrmNSDLGroupMaster")>
    <InlineData("mnuNSDLRegionMaster", "FrmNSDLRegionMaster")>
    <InlineData("mnuNSDLRemissier", "FrmNSDLRemissierMaster")>
    <InlineData("mnuNSDLSMSMessageDetails", "FrmNSDLSMSMessageDetails")>
    Public Sub MenuItemOpensItsScreen(item As String, screen As String)
        Dim menu = OtherMastersTests.LoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(item, Any).GetValue(menu)
        Try
            Dim shown = OtherMastersTests.Doing(Sub() button.PerformClick())
            Dim opened = menu.MdiChildren.Where(Function(f) f.GetType().Name = screen AndAlso Not f.IsDisposed).ToList()
            Assert.True(opened.Count = 1 AndAlso opened(0).Visible, String.Join(" | ", shown))
            Assert.False(button.Enabled)
            Assert.True(shown.Count = 0, String.Join(" | ", shown))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            button.Enabled = True
        End Try
    End Sub

    ''' <summary>The voucher series master opens from its CDSL and NSDL items; its series list comes from TORVEDOR's hidden
    ''' strings (getCDSLVoucherSeriesMast), so it opens with the program's error on that query.</summary>
    <Theory>
    <InlineData("mnuCDSLVoucherSeries")>
    <InlineData("mnuNSDLVoucherSeries")>
    Public Sub VoucherSeriesMasterOpensWithItsListQueryError(item As String)
        Dim menu = OtherMastersTests.LoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(item, Any).GetValue(menu)
        Try
            Dim shown = OtherMastersTests.Doing(Sub() button.PerformClick())
            Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = "FrmCDSLVoucherSeriesMast" AndAlso Not f.IsDisposed)
            Assert.True(screen.Visible)
            Assert.False(button.Enabled)
            Assert.NotEmpty(shown)
            Assert.All(shown, Sub(m) Assert.Contains("Method : LD_DataTable", m))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            button.Enabled = True
        End Try
    End Sub

    ''' <summary>Clicks the screen's toolbar button of that name (its menu bar, mnuBarAutomate, as LD_ToolBar names each
    ''' button by its caption) and answers what it shows as OtherMastersTests.Doing does.</summary>
    Friend Shared Function Press(screen As Form, button As String, Optional answer As DialogResult = DialogResult.Yes, Optional pick As String = Nothing, Optional first As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim bar = screen.GetType().GetProperty("mnuBarAutomate", Any).GetValue(screen)
        Dim manager As DevExpress.XtraBars.BarManager = bar.GetType().GetProperty("brMainMenu", Any).GetValue(bar)
        Dim item = manager.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = button)
        Assert.True(item.Enabled, button & " is disabled")
        Return OtherMastersTests.Doing(Sub() item.PerformClick(), answer, pick, first:=first)
    End Function

    ''' <summary>Opens the firm list and closes it, as the user does once the firms are ticked (its Closed fills the
    ''' zone or branch look-up).</summary>
    Private Shared Sub CloseFirmList(screen As Form)
        Dim firms As DevExpress.XtraEditors.PopupBaseEdit = OtherMastersTests.Member(screen, "chkCboEditFirmNo")
        firms.ShowPopup()
        firms.ClosePopup()
    End Sub

    Private Shared Function Count(sql As String) As Long
        Return CLng(OtherMastersTests.Rows(sql).Rows(0)(0))
    End Function

    Private Shared Function FirmDpId() As String
        Return CStr(OtherMastersTests.Rows("select ndpid from dpcdsl.tblcompany where nfirmnumber = 1").Rows(0)(0))
    End Function

    ''' <summary>
    ''' The CDSL zonal master adds a zone for the firm, finds it again with Browse, renames it; the region master adds a
    ''' region of that zone and deletes it; then the zonal master deletes the zone.
    ''' </summary>
    <Fact>
    Public Sub ZonalAndRegionMastersAddFindChangeAndDelete()
        Dim zonal = OtherMastersTests.Opened("mnucdslzonal", "FrmCDSLZonalmaster")
        Try
            Dim screen = zonal.Screen
            Press(screen, "Add")
            OtherMastersTests.Member(screen, "chkCboEditFirmNo").EditValue = "1"
            OtherMastersTests.Type(screen, "ctxtZonalCode", "ZW")
            OtherMastersTests.Type(screen, "ctxtZonalName", "West Zone")
            OtherMastersTests.Type(screen, "ctxtCity", "Mumbai")
            OtherMastersTests.Type(screen, "ntxtPinCode", "400001")
            Assert.Contains("Record Saved Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from dpcdsl.tblzomast where czocode = 'ZW' and czoname = 'West Zone' and nfirmnumber = 1"))

            OtherMastersTests.Type(screen, "ctxtZonalName", "")
            Press(screen, "Browse", pick:=FirmDpId())
            Assert.Equal("West Zone", OtherMastersTests.Member(screen, "ctxtZonalName").Text)
            Press(screen, "Edit")
            OtherMastersTests.Type(screen, "ctxtZonalName", "Western Zone")
            Assert.Contains("Record Updated Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from dpcdsl.tblzomast where czocode = 'ZW' and czoname = 'Western Zone'"))
        Finally
            OtherMastersTests.Leave(zonal)
        End Try

        Dim region = OtherMastersTests.Opened("mnucdslregion", "FrmCDSLRegionMaster")
        Try
            Dim screen = region.Screen
            Press(screen, "Add")
            OtherMastersTests.Member(screen, "chkCboEditFirmNo").EditValue = "1"
            CloseFirmList(screen)
            OtherMastersTests.Member(screen, "leZonalCode").EditValue = "ZW"
            OtherMastersTests.Type(screen, "ctxtRegionCode", "RW1")
            OtherMastersTests.Type(screen, "ctxtRegionName", "Mumbai Region")
            Assert.Contains("Record Saved Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from dpcdsl.tblromast where crocode = 'RW1' and czocode = 'ZW' and nfirmnumber = 1"))
            ' While the region has a branch its delete is refused, the procedure's reason shown once.
            ReportsTests.Execute("insert into dpcdsl.tblbrmast (nfirmnumber, crocode, cbranchcode, cbranchname) values (1, 'RW1', 'BRW', 'West Branch')")
            Assert.Single(Press(screen, "Delete"), Function(m) m.Contains("has branches"))
            ReportsTests.Execute("delete from dpcdsl.tblbrmast where cbranchcode = 'BRW'")
            Assert.Contains("Record Deleted Successfully", Press(screen, "Delete"))
            Assert.Equal(0L, Count("select count(*) from dpcdsl.tblromast where crocode = 'RW1'"))
        Finally
            ReportsTests.Execute("delete from dpcdsl.tblbrmast where cbranchcode = 'BRW'")
            OtherMastersTests.Leave(region)
        End Try

        zonal = OtherMastersTests.Opened("mnucdslzonal", "FrmCDSLZonalmaster")
        Try
            Press(zonal.Screen, "Browse", pick:=FirmDpId())
            Assert.Contains("Record Deleted Successfully", Press(zonal.Screen, "Delete"))
            Assert.Equal(0L, Count("select count(*) from dpcdsl.tblzomast where czocode = 'ZW'"))
        Finally
            OtherMastersTests.Leave(zonal)
        End Try
    End Sub

    ''' <summary>On a Branch login the zonal master saves and deletes a zone through the service's host.</summary>
    <Fact>
    Public Sub BranchLoginZonalMasterSavesAndDeletesThroughTheService()
        Using host = BranchLoginTests.StartedHost()
            Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
            Try
                opened = OtherMastersTests.Opened("mnucdslzonal", "FrmCDSLZonalmaster", branch:=True)
                Dim screen = opened.Screen
                Press(screen, "Add")
                OtherMastersTests.Member(screen, "chkCboEditFirmNo").EditValue = "1"
                OtherMastersTests.Type(screen, "ctxtZonalCode", "ZB")
                OtherMastersTests.Type(screen, "ctxtZonalName", "Branch Zone")
                OtherMastersTests.Type(screen, "ntxtPinCode", "400001")
                Assert.Contains("Record Saved Successfully", Press(screen, "Save"))
                Assert.Equal(1L, Count("select count(*) from dpcdsl.tblzomast where czocode = 'ZB' and czoname = 'Branch Zone'"))
                Assert.Contains("Record Deleted Successfully", Press(screen, "Delete"))
                Assert.Equal(0L, Count("select count(*) from dpcdsl.tblzomast where czocode = 'ZB'"))
            Finally
                GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If opened.Screen IsNot Nothing Then OtherMastersTests.Leave(opened)
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>The NSDL group master adds a group for the firm, finds it again with Browse, renames it and deletes it.</summary>
    <Fact>
    Public Sub NsdlGroupMasterAddsFindsChangesAndDeletesAGroup()
        Dim opened = OtherMastersTests.Opened("mnuNSDLGroupMaster", "FrmNSDLGroupMaster")
        Try
            Dim screen = opened.Screen
            Press(screen, "Add")
            OtherMastersTests.Member(screen, "chkCboEditFirmNo").EditValue = "1"
            OtherMastersTests.Type(screen, "ctxtGroupCode", "GN1")
            OtherMastersTests.Type(screen, "ctxtGroupName", "Northern Group")
            OtherMastersTests.Type(screen, "ctxtRemarks", "Delhi clients")
            Assert.Contains("Record Saved Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from dpnsdl.tblgroup where cgroupcode = 'GN1' and cgroupname = 'Northern Group' and nfirmnumber = 1"))

            OtherMastersTests.Type(screen, "ctxtGroupName", "")
            Press(screen, "Browse", pick:=CStr(OtherMastersTests.Rows("select cdpid from dpnsdl.tblcompany where nfirmnumber = 1").Rows(0)(0)))
            Assert.Equal("Northern Group", OtherMastersTests.Member(screen, "ctxtGroupName").Text)
            Press(screen, "Edit")
            OtherMastersTests.Type(screen, "ctxtGroupName", "North Group")
            Assert.Contains("Record Updated Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from dpnsdl.tblgroup where cgroupcode = 'GN1' and cgroupname = 'North Group'"))
            Assert.Contains("Record Deleted Successfully", Press(screen, "Delete"))
            Assert.Equal(0L, Count("select count(*) from dpnsdl.tblgroup where cgroupcode = 'GN1'"))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>The CDSL group master's code check reads the other program's group table (CDSL_GROUP_TBL, db/168); a new code
    ''' passes it, and the save answers that its data engine is not served.</summary>
    <Fact>
    Public Sub CdslGroupMasterChecksItsCodeAndAnswersThatItsSaveIsNotServed()
        Dim opened = OtherMastersTests.Opened("mnuCDSLGroupMaster", "FrmCDSLGroupMaster")
        Try
            Dim screen = opened.Screen
            Press(screen, "Add")
            OtherMastersTests.Member(screen, "chkCboEditFirmNo").EditValue = "1"
            OtherMastersTests.Type(screen, "ctxtGroupCode", "CG1")
            OtherMastersTests.Type(screen, "ctxtGroupName", "Platinum")
            Dim shown = Press(screen, "Save")
            Assert.DoesNotContain(shown, Function(m) m.Contains("does not exist"))
            Assert.Contains(shown, Function(m) m.Contains("is not served"))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>The rejection master adds a code with its reason in the depository's table, finds it again with Browse,
    ''' changes the reason and deletes it.</summary>
    <Theory>
    <InlineData("MnuCDSLRejectioMaster", "dpcdsl.tblrejectionmast", "nrejectioncode::text", "crejectiondesc")>
    <InlineData("mnuNSDLRejectionMast", "dpnsdl.tblrejreason", "crejectioncode", "crejectionreason")>
    Public Sub RejectionMasterAddsFindsChangesAndDeletesACode(item As String, table As String, code As String, reason As String)
        Dim opened = OtherMastersTests.Opened(item, "frmCDSLRejectionMaster")
        Try
            Dim screen = opened.Screen
            Press(screen, "Add")
            OtherMastersTests.Type(screen, "cTxtRejectionCode", "71")
            OtherMastersTests.Type(screen, "MeReason", "Signature mismatch")
            Assert.Contains("Record Saved Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from " & table & " where " & code & " = '71' and " & reason & " = 'Signature mismatch'"))

            OtherMastersTests.Type(screen, "MeReason", "")
            Press(screen, "Browse", pick:="71")
            Assert.Equal("Signature mismatch", OtherMastersTests.Member(screen, "MeReason").Text)
            Press(screen, "Edit")
            OtherMastersTests.Type(screen, "MeReason", "Signature differs")
            Assert.Contains("Record Updated Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from " & table & " where " & code & " = '71' and " & reason & " = 'Signature differs'"))
            Press(screen, "Delete")
            Assert.Equal(0L, Count("select count(*) from " & table & " where " & code & " = '71'"))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>The family master (CDSL and NSDL) adds a family of the firm's branch, finds it again with Browse, renames
    ''' it and deletes it, in the depository's own table.</summary>
    <Theory>
    <InlineData("mnuCDSLFamily", "dpcdsl", "ndpid")>
    <InlineData("mnunsdlfamily", "dpnsdl", "cdpid")>
    Public Sub FamilyMasterAddsFindsChangesAndDeletesAFamily(item As String, schema As String, dpId As String)
        Dim opened = OtherMastersTests.Opened(item, "FrmCDSLFamilymaster")
        Try
            Dim screen = opened.Screen
            Press(screen, "Add")
            OtherMastersTests.Member(screen, "chkCboEditFirmNo").EditValue = "1"
            CloseFirmList(screen)
            OtherMastersTests.Member(screen, "leBranch").EditValue = "BRF"
            OtherMastersTests.Type(screen, "ctxtFamilyCode", "FM1")
            OtherMastersTests.Type(screen, "ctxtFamilyName", "Shah Family")
            OtherMastersTests.Type(screen, "ctxtAdd1", "12 Marine Drive")
            OtherMastersTests.Type(screen, "ntxtPinCode", "400020")
            Assert.Contains("Record Saved Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from " & schema & ".tblfamily where cfamilycode = 'FM1' and cbranchcode = 'BRF' and nfirmnumber = 1"))

            OtherMastersTests.Type(screen, "ctxtFamilyName", "")
            Press(screen, "Browse", pick:=CStr(OtherMastersTests.Rows("select " & dpId & " from " & schema & ".tblcompany where nfirmnumber = 1").Rows(0)(0)))
            Assert.Equal("Shah Family", OtherMastersTests.Member(screen, "ctxtFamilyName").Text)
            Press(screen, "Edit")
            OtherMastersTests.Type(screen, "ctxtFamilyName", "Shah Family Trust")
            Assert.Contains("Record Updated Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from " & schema & ".tblfamily where cfamilycode = 'FM1' and cfamilyname = 'Shah Family Trust'"))
            Assert.Contains("Record Deleted Successfully", Press(screen, "Delete"))
            Assert.Equal(0L, Count("select count(*) from " & schema & ".tblfamily where cfamilycode = 'FM1'"))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>The CDSL remissier master (of the firm's branch) and the NSDL one add a remissier, find it again with
    ''' Browse and with Find (by its DP id), rename it and delete it, in the depository's own table.</summary>
    <Theory>
    <InlineData("mnuCDSLRemissier", "FrmCDSLRemissierMaster", "dpcdsl", "ndpid")>
    <InlineData("mnuNSDLRemissier", "FrmNSDLRemissierMaster", "dpnsdl", "cdpid")>
    Public Sub RemissierMasterAddsFindsChangesAndDeletesARemissier(item As String, screenName As String, schema As String, dpId As String)
        Dim opened = OtherMastersTests.Opened(item, screenName)
        Try
            Dim screen = opened.Screen
            Press(screen, "Add")
            OtherMastersTests.Member(screen, "chkCboEditFirmNo").EditValue = "1"
            If schema = "dpcdsl" Then
                OtherMastersTests.Type(screen, "ctxtBranchCode", "BRF")
                OtherMastersTests.Type(screen, "ctxtBranchName", "Fort Branch")
            End If
            OtherMastersTests.Type(screen, "ctxtRemissierCode", "RM1")
            OtherMastersTests.Type(screen, "ctxtRemissierName", "Mehta Broking")
            OtherMastersTests.Type(screen, "ctxtAdd1", "4 Hamam Street")
            Assert.Contains("Record Saved Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from " & schema & ".tblremimast where cremissiercode = 'RM1' and nfirmnumber = 1"))

            Dim dp = CStr(OtherMastersTests.Rows("select " & dpId & " from " & schema & ".tblcompany where nfirmnumber = 1").Rows(0)(0))
            OtherMastersTests.Type(screen, "ctxtRemissierName", "")
            Press(screen, "Browse", pick:=dp)
            Assert.Equal("Mehta Broking", OtherMastersTests.Member(screen, "ctxtRemissierName").Text)
            OtherMastersTests.Type(screen, "ctxtRemissierName", "")
            ' Find searches the DP id, its window's first field; one that names several columns can't be searched (its error
            ' box would wait unanswered inside the search), so the window is closed unsearched.
            Press(screen, "Find", pick:=dp, first:=Function(f)
                                                       If f.GetType().Name <> "frmCommonSearch" OrElse Not CStr(CType(OtherMastersTests.Member(f, "leSearchFiled"), DevExpress.XtraEditors.LookUpEdit).GetColumnValue("FIELD")).Contains(",") Then Return False
                                                       f.Close()
                                                       Return True
                                                   End Function)
            Assert.Equal("Mehta Broking", OtherMastersTests.Member(screen, "ctxtRemissierName").Text)
            Press(screen, "Edit")
            OtherMastersTests.Type(screen, "ctxtRemissierName", "Mehta Share Broking")
            Assert.Contains("Record Updated Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from " & schema & ".tblremimast where cremissiercode = 'RM1' and cremissiername = 'Mehta Share Broking'"))
            Assert.Contains("Record Deleted Successfully", Press(screen, "Delete"))
            Assert.Equal(0L, Count("select count(*) from " & schema & ".tblremimast where cremissiercode = 'RM1'"))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>The NSDL region master adds a region of the firm's zone, finds it again with Browse, renames it and deletes
    ''' it.</summary>
    <Fact>
    Public Sub NsdlRegionMasterAddsFindsChangesAndDeletesARegion()
        Dim opened = OtherMastersTests.Opened("mnuNSDLRegionMaster", "FrmNSDLRegionMaster")
        Try
            Dim screen = opened.Screen
            Press(screen, "Add")
            OtherMastersTests.Member(screen, "chkCboEditFirmNo").EditValue = "1"
            CloseFirmList(screen)
            OtherMastersTests.Member(screen, "leZonalCode").EditValue = "ZN"
            OtherMastersTests.Type(screen, "ctxtRegionCode", "RN1")
            OtherMastersTests.Type(screen, "ctxtRegionName", "Delhi Region")
            OtherMastersTests.Type(screen, "ctxtCity", "Delhi")
            OtherMastersTests.Type(screen, "ntxtPinCode", "110001")
            Assert.Contains("Record Saved Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from dpnsdl.tblromast where crocode = 'RN1' and czocode = 'ZN' and nfirmnumber = 1"))

            OtherMastersTests.Type(screen, "ctxtRegionName", "")
            Press(screen, "Browse", pick:=CStr(OtherMastersTests.Rows("select cdpid from dpnsdl.tblcompany where nfirmnumber = 1").Rows(0)(0)))
            Assert.Equal("Delhi Region", OtherMastersTests.Member(screen, "ctxtRegionName").Text)
            Press(screen, "Edit")
            OtherMastersTests.Type(screen, "ctxtRegionName", "New Delhi Region")
            Assert.Contains("Record Updated Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from dpnsdl.tblromast where crocode = 'RN1' and croname = 'New Delhi Region'"))
            Assert.Contains("Record Deleted Successfully", Press(screen, "Delete"))
            Assert.Equal(0L, Count("select count(*) from dpnsdl.tblromast where crocode = 'RN1'"))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>The general account master (CDSL and NSDL) adds an account of an account group, finds it again with
    ''' Browse, renames it and deletes it, in the depository's own table.</summary>
    <Theory>
    <InlineData("mnuCDSLGeneralAccount", "dpcdsl", "ndpid")>
    <InlineData("mnuNSDLGeneralAccount", "dpnsdl", "cdpid")>
    Public Sub GeneralAccountMasterAddsFindsChangesAndDeletesAnAccount(item As String, schema As String, dpId As String)
        Dim opened = OtherMastersTests.Opened(item, "FrmCDSLGeneralAccount")
        Try
            Dim screen = opened.Screen
            Press(screen, "Add")
            OtherMastersTests.Member(screen, "chkCboEditFirmNo").EditValue = "1"
            OtherMastersTests.Type(screen, "ctxtAccountCode", "GA1")
            OtherMastersTests.Type(screen, "ctxtAccountName", "Courier Charges")
            OtherMastersTests.Member(screen, "leGroupCode").EditValue = "EXP"
            Assert.Contains("Record Saved Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from " & schema & ".tblgeneralacct where caccountcode = 'GA1' and cgroupcode = 'EXP' and nfirmnumber = 1"))

            OtherMastersTests.Type(screen, "ctxtAccountName", "")
            Press(screen, "Browse", pick:=CStr(OtherMastersTests.Rows("select " & dpId & " from " & schema & ".tblcompany where nfirmnumber = 1").Rows(0)(0)))
            Assert.Equal("Courier Charges", OtherMastersTests.Member(screen, "ctxtAccountName").Text)
            Press(screen, "Edit")
            OtherMastersTests.Type(screen, "ctxtAccountName", "Courier and Postage")
            Assert.Contains("Record Updated Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from " & schema & ".tblgeneralacct where caccountcode = 'GA1' and caccountname = 'Courier and Postage'"))
            Assert.Contains("Record Deleted Successfully", Press(screen, "Delete"))
            Assert.Equal(0L, Count("select count(*) from " & schema & ".tblgeneralacct where caccountcode = 'GA1'"))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>The CDSL SMS provider master adds a gateway, finds it again with Browse, changes its sender and deletes
    ''' it.</summary>
    <Fact>
    Public Sub SmsProviderMasterAddsFindsChangesAndDeletesAProvider()
        Dim opened = OtherMastersTests.Opened("mnuCDSLSmsProvider", "FrmCDSLSmsProvider")
        Try
            Dim screen = opened.Screen
            Press(screen, "Add")
            ' A quick click on a box at the point of the box clicked before comes from Mono's X11 layer as a double click: the
            ' cursor goes into the box clicked.
            Dim caption = OtherMastersTests.Member(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtPwdCaption").MaskBox
            GetType(Control).GetMethod("WndProc", Any).Invoke(caption, {Message.Create(caption.Handle, &H203, New IntPtr(1), New IntPtr(5 Or (5 << 16)))})
            Assert.True(caption.Focused)
            For Each f In {"ntxtProvider=77", "ctxtLink=http://127.0.0.1/sms", "ctxtSender=CCMDP", "ctxtUserIdCaption=user", "ctxtUserId=ccm",
                           "ctxtPwdCaption=pass", "ctxtPwd=secret", "ctxtPhoneNoCaption=to", "ctxtMessageCaption=text", "ctxtFlashCaption=flash"}
                OtherMastersTests.Type(screen, f.Split("="c)(0), f.Substring(f.IndexOf("="c) + 1))
            Next
            Assert.Contains("Record Saved Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from zensatro.tblsmsprovider where nsmsprovider = 77 and cmessagesender = 'CCMDP'"))

            OtherMastersTests.Type(screen, "ctxtSender", "")
            Press(screen, "Browse", pick:="77")
            Assert.Equal("CCMDP", OtherMastersTests.Member(screen, "ctxtSender").Text)
            Press(screen, "Edit")
            OtherMastersTests.Type(screen, "ctxtSender", "CCMDPS")
            Assert.Contains("Record Updated Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from zensatro.tblsmsprovider where nsmsprovider = 77 and cmessagesender = 'CCMDPS'"))
            Assert.Contains("Record Deleted Successfully", Press(screen, "Delete"))
            Assert.Equal(0L, Count("select count(*) from zensatro.tblsmsprovider where nsmsprovider = 77"))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>The depository master adds a participant, finds it again with Browse, renames it and deletes it.</summary>
    <Fact>
    Public Sub DepositoryMasterAddsFindsChangesAndDeletesAParticipant()
        Dim opened = OtherMastersTests.Opened("mnuCDSLDepositoryMaster", "FrmCDSLDepositoryMaster")
        Try
            Dim screen = opened.Screen
            Press(screen, "Add")
            OtherMastersTests.Type(screen, "cTxtDPID", "IN301234")
            ' The user goes on to the name: the DP id's mask takes the id.
            Assert.Empty(OtherMastersTests.Doing(Sub() CType(OtherMastersTests.Member(screen, "cTxtDPName"), Control).Focus()))
            OtherMastersTests.Type(screen, "cTxtDPName", "Western Securities")
            OtherMastersTests.Type(screen, "cTxtAddress1", "Nariman Point")
            OtherMastersTests.Type(screen, "cTxtPinCode", "400021")
            Assert.Contains("Record Saved Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from dpcdsl.tblnsdldpmaster where cdpid = 'IN301234' and cdpname = 'Western Securities'"))

            OtherMastersTests.Type(screen, "cTxtDPName", "")
            Press(screen, "Browse", pick:="IN301234")
            Assert.Equal("Western Securities", OtherMastersTests.Member(screen, "cTxtDPName").Text)
            Press(screen, "Edit")
            OtherMastersTests.Type(screen, "cTxtDPName", "Western Securities Ltd")
            Assert.Contains("Record Updated Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from dpcdsl.tblnsdldpmaster where cdpid = 'IN301234' and cdpname = 'Western Securities Ltd'"))
            Assert.Contains("Record Deleted Successfully", Press(screen, "Delete"))
            Assert.Equal(0L, Count("select count(*) from dpcdsl.tblnsdldpmaster where cdpid = 'IN301234'"))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>The depository master checks its own add, edit and delete rights, not the NEAT terminal master's.</summary>
    <Fact>
    Public Sub DepositoryMasterChecksItsOwnRights()
        Dim opened = OtherMastersTests.Opened("mnuCDSLDepositoryMaster", "FrmCDSLDepositoryMaster")
        Try
            Dim role = CType(opened.Screen, WindowsApplication1.IOperationRole).GetOperationRole()
            Assert.Equal({"CDSLDepositoryMasterAdd", "CDSLDepositoryMasterEdit", "CDSLDepositoryMasterDel"}, {role.AddRoleName, role.EditRoleName, role.DeleteRoleName})
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>The CDSL and NSDL courier master saves a courier with its contact details (its list and record queries
    ''' are TORVEDOR's hidden strings, so it shows no saved courier to change or delete).</summary>
    <Theory>
    <InlineData("mnuCDSLCourierMaster", "dpcdsl")>
    <InlineData("mnuNSDLCourierMaster", "dpnsdl")>
    Public Sub CourierMasterSavesACourier(item As String, schema As String)
        Dim opened = OtherMastersTests.Opened(item, "FrmCDSLCourierMaster")
        Try
            Dim screen = opened.Screen
            Press(screen, "Add")
            OtherMastersTests.Type(screen, "ctxtCode", "CR1")
            OtherMastersTests.Type(screen, "ctxtName", "Blue Dart")
            OtherMastersTests.Type(screen, "ctxtAdd1", "Andheri East")
            OtherMastersTests.Type(screen, "ntxtPincode", "400069")
            OtherMastersTests.Type(screen, "ctxtContactPerson", "R Iyer")
            Assert.Contains("Record Saved Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from " & schema & ".tblcourier c join " & schema & ".tblcourierdtl d on d.ccouriercode = c.ccouriercode where c.ccouriercode = 'CR1' and c.ccouriername = 'Blue Dart' and d.ccouriercontactpersonname = 'R Iyer'"))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>The promoters master (CDSL and NSDL) adds a client's promoter ISINs (its grid's rows go to the procedure as a file
    ''' in the depository's output folder, which the login takes from the cdslOutput or NsdlOutput variable), finds the client
    ''' again with Browse, changes them and deletes them.</summary>
    <Theory>
    <InlineData("mnuCDSLPromotersMast", "dpcdsl", "ndpid", "cdslOutput", "cdsloutput", "1234567800000011")>
    <InlineData("mnuNSDLPromotersMaster", "dpnsdl", "cdpid", "NsdlOutput", "nsdloutput", "10000011")>
    Public Sub PromotersMasterAddsFindsAndDeletesAClientsPromoters(item As String, schema As String, dpId As String, variable As String, output As String, client As String)
        Dim folder = Environment.GetEnvironmentVariable(variable)
        Environment.SetEnvironmentVariable(variable, "/tmp/ccm/utl_file")
        IO.Directory.CreateDirectory("/tmp/ccm/utl_file/" & output)
        IO.Directory.CreateDirectory(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cmoutput"))
        Dim opened = OtherMastersTests.Opened(item, "frmCDSLPromotersDefMasters")
        Try
            Dim screen = opened.Screen
            Press(screen, "Add")
            OtherMastersTests.Member(screen, "chkCboEditFirmNo").Text = CStr(OtherMastersTests.Rows("select " & dpId & " from " & schema & ".tblcompany where nfirmnumber = 1").Rows(0)(0))
            OtherMastersTests.Type(screen, "cTxtClientCode", client)
            Dim isins As New DataTable
            isins.Columns.Add("ISINCode")
            isins.Columns.Add("ISINName")
            isins.Rows.Add("INE002A01018", "RELIANCE IND")
            isins.Rows.Add("INE467B01029", "TCS LTD")
            OtherMastersTests.Member(screen, "GrConISINDetails").DataSource = isins
            Assert.Contains("Record Saved Successfully", Press(screen, "Save"))
            Assert.Equal({"INE002A01018", "INE467B01029"}, OtherMastersTests.Rows("select cisincode from " & schema & ".tblpromoters where cclientboid = '" & client & "' and nfirmnumber = 1 order by 1").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))

            OtherMastersTests.Type(screen, "cTxtClientName", "")
            Press(screen, "Browse", pick:=client)
            Assert.Equal("ANIL KAPOOR", OtherMastersTests.Member(screen, "cTxtClientName").Text)
            Press(screen, "Edit")
            isins.Rows.RemoveAt(0)
            OtherMastersTests.Member(screen, "GrConISINDetails").DataSource = isins
            Assert.Contains("Record Updated Successfully", Press(screen, "Save"))
            Assert.Equal({"INE467B01029"}, OtherMastersTests.Rows("select cisincode from " & schema & ".tblpromoters where cclientboid = '" & client & "'").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
            Press(screen, "Browse", pick:=client)
            Assert.Contains("Record Deleted Successfully", Press(screen, "Delete"))
            Assert.Equal(0L, Count("select count(*) from " & schema & ".tblpromoters where cclientboid = '" & client & "'"))
        Finally
            OtherMastersTests.Leave(opened)
            Environment.SetEnvironmentVariable(variable, folder)
        End Try
    End Sub

    ''' <summary>The branch master (CDSL and NSDL) adds a branch of a region of the firm (with its e-mail address), finds it
    ''' again with Browse and deletes it, in the depository's own table. Its region look-up lists TORVEDOR's hidden
    ''' getCDSLBranchMaster (7 and 8), so the test gives it the firm's region as that list would.</summary>
    <Theory>
    <InlineData("mnuCDSLBranch", "dpcdsl", "ndpid")>
    <InlineData("mnunsdlbranch", "dpnsdl", "cdpid")>
    Public Sub BranchMasterAddsFindsAndDeletesABranch(item As String, schema As String, dpId As String)
        Dim opened = OtherMastersTests.Opened(item, "FrmCDSLBranchMaster")
        OtherMastersTests.Rows("insert into " & schema & ".tblromast (nfirmnumber, czocode, crocode, croname) values (1, 'ZB', 'RB1', 'Andheri Region')")
        Try
            Dim screen = opened.Screen
            Press(screen, "Add")
            OtherMastersTests.Member(screen, "chkCboEditFirmNo").EditValue = "1"
            Dim regions As New DataTable
            regions.Columns.Add("RegionCode")
            regions.Columns.Add("LT_Description")
            regions.Rows.Add("RB1", "Andheri Region")
            OtherMastersTests.Member(screen, "leRegionCode").Properties.DataSource = regions
            OtherMastersTests.Member(screen, "leRegionCode").EditValue = "RB1"
            OtherMastersTests.Type(screen, "ctxtBranchCode", "BR1")
            OtherMastersTests.Type(screen, "ctxtBranchName", "Andheri Branch")
            OtherMastersTests.Type(screen, "ctxtAdd1", "SV Road")
            OtherMastersTests.Member(screen, "moLocCombo").TxtEditCity.Text = "Mumbai"
            OtherMastersTests.Type(screen, "ntxtPinCode", "400058")
            ' An e-mail address with a dot before the at-sign and a two-part domain: the box lets the user leave it.
            Dim email As DevExpress.XtraEditors.TextEdit = OtherMastersTests.Member(screen, "ctxtEmailId")
            email.Text = "andheri.branch@example.co.in"
            Dim leaving As New System.ComponentModel.CancelEventArgs()
            GetType(Control).GetMethod("OnValidating", Any).Invoke(email.MaskBox, {leaving})
            Assert.False(leaving.Cancel)
            Assert.Contains("Record Saved Successfully", Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from " & schema & ".tblbrmast where cbranchcode = 'BR1' and crocode = 'RB1' and cbranchcity = 'Mumbai' and nfirmnumber = 1 and cbranchemail = 'andheri.branch@example.co.in'"))

            ' The same code again: the screen's code check refuses it before the save reaches the procedure.
            Press(screen, "Add")
            OtherMastersTests.Member(screen, "chkCboEditFirmNo").EditValue = "1"
            OtherMastersTests.Member(screen, "leRegionCode").Properties.DataSource = regions
            OtherMastersTests.Member(screen, "leRegionCode").EditValue = "RB1"
            OtherMastersTests.Type(screen, "ctxtBranchCode", "BR1")
            OtherMastersTests.Type(screen, "ctxtBranchName", "Andheri East Branch")
            Assert.Equal({" Do You Want To Save ?   "}, Press(screen, "Save"))
            Assert.Equal(1L, Count("select count(*) from " & schema & ".tblbrmast where cbranchcode = 'BR1'"))
            OtherMastersTests.Doing(Sub() CObj(screen).ClearForm(New KeyEventArgs(Keys.Escape), Nothing))

            OtherMastersTests.Type(screen, "ctxtBranchName", "")
            Press(screen, "Browse", pick:=CStr(OtherMastersTests.Rows("select " & dpId & " from " & schema & ".tblcompany where nfirmnumber = 1").Rows(0)(0)))
            Assert.Equal("Andheri Branch", OtherMastersTests.Member(screen, "ctxtBranchName").Text)
            Assert.Equal("SV Road", OtherMastersTests.Member(screen, "ctxtAdd1").Text)
            Assert.Contains("Record Deleted Successfully", Press(screen, "Delete"))
            Assert.Equal(0L, Count("select count(*) from " & schema & ".tblbrmast where cbranchcode = 'BR1'"))
        Finally
            OtherMastersTests.Leave(opened)
            OtherMastersTests.Rows("delete from " & schema & ".tblbrmast where cbranchcode = 'BR1'")
            OtherMastersTests.Rows("delete from " & schema & ".tblromast where crocode = 'RB1'")
        End Try
    End Sub
End Class

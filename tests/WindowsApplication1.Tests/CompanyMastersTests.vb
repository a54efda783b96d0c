Imports System.Windows.Forms
Imports Xunit

' The company masters as frmMenu opens them for the seeded user after
' the HO login, driven through their own toolbars against the local database (db/start.sh,
' db/124_company_masters.sql) with OtherMastersTests' steps (menu item, toolbar buttons, browse pick, message
' answers). Each test adds and deletes its own branch and client codes. Needs an X display.
Public Class CompanyMastersTests
    Private Shared Function Rows(sql As String) As DataTable
        Return OtherMastersTests.Rows(sql)
    End Function

    Private Shared Function Column(sql As String) As String()
        Return Rows(sql).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0)).Trim()).ToArray()
    End Function

    ''' <summary>Ticks the firms of that column's value in a firm grid, as the user clicks their check boxes.</summary>
    Private Shared Sub Tick(screen As Form, gridView As String, firmColumn As String, tickColumn As String, ParamArray firms As String())
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = OtherMastersTests.Member(screen, gridView)
        For r = 0 To view.RowCount - 1
            If firms.Contains(CStr(view.GetRowCellValue(r, firmColumn)).Trim()) Then OtherMastersTests.OnCell(view, r, tickColumn, Nothing, Keys.Space)
        Next
    End Sub

    ''' <summary>
    ''' CTCL IP Branch Master: Save with no branch code shows the screen's message; a branch's IP address saved for two
    ''' firms is there for both and in the list its Excel button writes, Browse finds it again, and Delete takes out the
    ''' firm it shows.
    ''' </summary>
    <Fact>
    Public Sub IpAndBranchMasterAddsFindsAndDeletesABranchsIpAddress()
        Dim opened = OtherMastersTests.Opened("mnuIpandBranchMaster", "FrmLdIpAndBranchMaster")
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Click(screen, "Add")
            Assert.Contains("Branch code can not be left blank", OtherMastersTests.Click(screen, "Save", DialogResult.OK))

            OtherMastersTests.Type(screen, "CtxtBranchCode", "CB77")
            OtherMastersTests.Type(screen, "ctxtipAddress", "10.1.1.77")
            Tick(screen, "grvwFirmDetails", "CFIRMNUMBER", "SEL", "1", "2")
            Dim saved = OtherMastersTests.Click(screen, "Save")
            Assert.True(saved.Contains("Record Saved Successfully"), String.Join("|", saved))
            Assert.Equal({"1", "2"}, Column("select cfirmnumber from tblctclgrpserver where cctclbranchcode = 'CB77' and cctclipaddress = '10.1.1.77' order by 1"))

            Dim folder = CStr(GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gcLocalOutPutFolder").GetValue(Nothing))
            IO.Directory.CreateDirectory(folder.Replace("\", "/"))
            Dim message = OtherMastersTests.Click(screen, "Excel", DialogResult.OK).Single(Function(m) m.Contains("File Exported Successfully To : "))
            Dim text As New Text.StringBuilder
            Using zip = IO.Compression.ZipFile.OpenRead(message.Substring(message.IndexOf(" : ") + 3).Replace("\", "/"))
                For Each part In zip.Entries
                    Using reader As New IO.StreamReader(part.Open())
                        text.Append(reader.ReadToEnd())
                    End Using
                Next
            End Using
            Assert.Contains("10.1.1.77", text.ToString())

            OtherMastersTests.Type(screen, "CtxtBranchCode", "")
            Dim found = OtherMastersTests.Click(screen, "Browse", pick:="10.1.1.77")
            Assert.True("CB77" = CStr(OtherMastersTests.Member(screen, "CtxtBranchCode").Text), String.Join("|", found))

            Dim deleted = OtherMastersTests.Click(screen, "Delete")
            Assert.True(deleted.Contains("Record Deleted Successfully"), String.Join("|", deleted))
            Assert.Single(Column("select cfirmnumber from tblctclgrpserver where cctclbranchcode = 'CB77'"))
        Finally
            OtherMastersTests.Leave(opened)
            Rows("delete from tblctclgrpserver where cctclbranchcode = 'CB77'")
        End Try
    End Sub

    ''' <summary>On a Branch login the CTCL IP Branch Master saves and deletes a branch's IP address through the service's host.</summary>
    <Fact>
    Public Sub IpAndBranchMasterSavesAndDeletesThroughTheServiceOnABranchLogin()
        Using host = BranchLoginTests.StartedHost()
            Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
            Try
                opened = OtherMastersTests.Opened("mnuIpandBranchMaster", "FrmLdIpAndBranchMaster", branch:=True)
                Dim screen = opened.Screen
                OtherMastersTests.Click(screen, "Add")
                OtherMastersTests.Type(screen, "CtxtBranchCode", "CB78")
                OtherMastersTests.Type(screen, "ctxtipAddress", "10.1.1.78")
                Tick(screen, "grvwFirmDetails", "CFIRMNUMBER", "SEL", "1")
                Assert.Contains("Record Saved Successfully", OtherMastersTests.Click(screen, "Save"))
                Assert.Equal({"1"}, Column("select cfirmnumber from tblctclgrpserver where cctclbranchcode = 'CB78' and cctclipaddress = '10.1.1.78'"))

                OtherMastersTests.Click(screen, "Browse", pick:="10.1.1.78")
                Assert.Equal("CB78", CStr(OtherMastersTests.Member(screen, "CtxtBranchCode").Text))
                Assert.Contains("Record Deleted Successfully", OtherMastersTests.Click(screen, "Delete"))
                Assert.Empty(Column("select cfirmnumber from tblctclgrpserver where cctclbranchcode = 'CB78'"))
            Finally
                GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If opened.Screen IsNot Nothing Then OtherMastersTests.Leave(opened)
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Direct Client Master: a direct client saved for two firms is there for both; picked in the screen's list it
    ''' shows again, its name changed and saved is stored for that firm, and Delete takes it out of that firm.
    ''' </summary>
    <Fact>
    Public Sub DirectClientMasterAddsFindsModifiesAndDeletesADirectClient()
        Dim opened = OtherMastersTests.Opened("mnuDirectClient", "FrmLdDirectClientMaster")
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Click(screen, "Add")
            CType(OtherMastersTests.Member(screen, "chkCmbFirm"), DevExpress.XtraEditors.BaseEdit).EditValue = "1, 2"
            OtherMastersTests.Type(screen, "cTxtClientCode", "DC7701")
            OtherMastersTests.Type(screen, "cTxtClientName", "SEVENTY SEVEN")
            OtherMastersTests.Type(screen, "cTxtDpCode", "12345678")
            CType(OtherMastersTests.Member(screen, "leDpId"), DevExpress.XtraEditors.BaseEdit).EditValue = "IN300001"
            CType(OtherMastersTests.Member(screen, "leMainClientCode"), DevExpress.XtraEditors.BaseEdit).EditValue = "HDFC01"
            Dim saved = OtherMastersTests.Click(screen, "Save")
            Assert.True(saved.Contains("Record Saved Successfully"), String.Join("|", saved))
            Assert.Equal({"1|SEVENTY SEVEN|HDFC01|IN300001", "2|SEVENTY SEVEN|HDFC01|IN300001"},
                         Column("select firmnumber || '|' || fibsacct || '|' || subcode || '|' || dpid from directclientsinfo where oowncode = 'DC7701' order by 1"))

            Dim list As DevExpress.XtraGrid.Views.Grid.GridView = OtherMastersTests.Member(screen, "grVwAllData")
            Dim row = Enumerable.Range(0, list.RowCount).First(Function(r) CStr(list.GetRowCellValue(r, "Client Code")) = "DC7701" AndAlso CStr(list.GetRowCellValue(r, "Firm")) = "2")
            OtherMastersTests.Doing(Sub() list.FocusedRowHandle = row)
            Assert.Equal("SEVENTY SEVEN", CStr(OtherMastersTests.Member(screen, "cTxtClientName").Text))

            OtherMastersTests.Click(screen, "Edit")
            OtherMastersTests.Type(screen, "cTxtClientName", "SEVENTY SEVEN TRADERS")
            Dim updated = OtherMastersTests.Click(screen, "Save")
            Assert.True(updated.Contains("Record Updated Successfully"), String.Join("|", updated))
            Assert.Equal({"1|SEVENTY SEVEN", "2|SEVENTY SEVEN TRADERS"}, Column("select firmnumber || '|' || fibsacct from directclientsinfo where oowncode = 'DC7701' order by 1"))

            row = Enumerable.Range(0, list.RowCount).First(Function(r) CStr(list.GetRowCellValue(r, "Client Code")) = "DC7701" AndAlso CStr(list.GetRowCellValue(r, "Firm")) = "2")
            OtherMastersTests.Doing(Sub() list.FocusedRowHandle = row)
            Dim deleted = OtherMastersTests.Click(screen, "Delete")
            Assert.True(deleted.Contains("Record Deleted Successfully"), String.Join("|", deleted))
            Assert.Equal({"1"}, Column("select firmnumber from directclientsinfo where oowncode = 'DC7701'"))
        Finally
            OtherMastersTests.Leave(opened)
            Rows("delete from directclientsinfo where oowncode = 'DC7701'")
        End Try
    End Sub
    ''' <summary>Clicks a button of the screen's menu bar (mnuBarAutomate), answering its messages with Yes.</summary>
    Private Shared Function Press(screen As Form, button As String) As List(Of String)
        Dim any = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        Dim holder = screen.GetType().GetProperty("mnuBarAutomate", any).GetValue(screen)
        Dim bar = CType(holder.GetType().GetProperty("brMainMenu", any).GetValue(holder), DevExpress.XtraBars.BarManager)
        Dim item = bar.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = button)
        Return OtherMastersTests.Doing(Sub() item.PerformClick())
    End Function

    ''' <summary>The screen's tips, as the user reads them beside its boxes.</summary>
    Private Shared Function Tips(screen As Form) As List(Of String)
        Dim shown As New List(Of String)
        Dim tooltip As DevExpress.Utils.ToolTipController = screen.GetType().GetField("moCcmTooltip").GetValue(screen)
        AddHandler tooltip.BeforeShow, Sub(s, e) shown.Add(e.ToolTip.Trim())
        Return shown
    End Function

    ''' <summary>
    ''' CDSL Company Master: Save with no DP id shows the screen's message beside it; after the name's own message the
    ''' typing goes on in the name; a company with its address, PAN and registration is written to the CDSL company table. Its list is TORVEDOR's hidden query, so it shows none.
    ''' </summary>
    <Fact>
    Public Sub CdslCompanyMasterSavesACompany()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuCDSLComp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(menu)
        Dim opening = OtherMastersTests.Doing(Sub() item.PerformClick())
        Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = "FrmCDSLCompany" AndAlso Not f.IsDisposed)
        Dim opened = (screen, item)
        Try
            Assert.True(opening.Count = 0, String.Join("||", opening))
            Dim shownTips = Tips(screen)
            Dim added = Press(screen, "Add")
            Dim refused = Press(screen, "Save")
            Assert.True(shownTips.Contains("Company Id can not be left blank"), String.Join("|", added.Concat(refused).Concat(shownTips)))
            ' The name refuses a letter it already holds ("Please enter a value"); after OK the typing goes on in it.
            Dim name As Control = OtherMastersTests.Member(screen, "ctxtCompName")
            Dim inner = name.Controls(0)
            inner.Focus()
            Dim told = OtherMastersTests.Doing(Sub()
                                                   For Each c In "ALPHA"
                                                       GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(inner, {Message.Create(inner.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)})
                                                   Next
                                               End Sub)
            Assert.Contains("Please enter a value", told)
            Assert.True(inner.Focused, String.Join("|", told))

            OtherMastersTests.Type(screen, "ntxtDpId", "12099900")
            OtherMastersTests.Type(screen, "ctxtCompName", "CCM CDSL DP")
            OtherMastersTests.Type(screen, "ctxtAdd1", "Nariman Point")
            Dim location = screen.GetType().GetField("moLocCombo").GetValue(screen)
            CType(location.TxtEditCity, Control).Text = "Mumbai"
            CType(location.TxtEditState, Control).Text = "Maharashtra"
            OtherMastersTests.Type(screen, "ntxtPincode", "400021")
            OtherMastersTests.Type(screen, "ctxtPanNo", "AAACC1234C")
            Dim saved = Press(screen, "Save")
            Assert.True(saved.Contains("Record Saved Successfully"), String.Join("|", saved.Concat(shownTips)))
            Assert.Equal({"CCM CDSL DP|Mumbai|AAACC1234C"}, Column("select company_name || '|' || city || '|' || pan_no from cdsl_company where dp_id = '12099900'"))
        Finally
            OtherMastersTests.Leave(opened)
            Rows("delete from cdsl_company where dp_id = '12099900'")
        End Try
    End Sub

    ''' <summary>
    ''' NSDL Company Master opens from its menu item on its company list (company_nsdl) and, on Save with no DP id,
    ''' shows the screen's message beside it.
    ''' </summary>
    <Fact>
    Public Sub NsdlCompanyMasterOpensAndAsksForTheDpId()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnunsdlcomp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(menu)
        Dim opening = OtherMastersTests.Doing(Sub() item.PerformClick())
        Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = "FrmNSDLCompany" AndAlso Not f.IsDisposed)
        Try
            Assert.True(opening.Count = 0, String.Join("||", opening))
            Dim shownTips = Tips(screen)
            Dim added = Press(screen, "Add")
            Dim refused = Press(screen, "Save")
            Assert.True(shownTips.Contains("DP Id can not be left blank"), String.Join("|", added.Concat(refused).Concat(shownTips)))
        Finally
            OtherMastersTests.Leave((screen, item))
        End Try
    End Sub

    ''' <summary>
    ''' L&D Company Master (scrip companies) opens from its menu item with its firm list, its menu item disabled while it
    ''' is open; its company list and record queries are TORVEDOR's getCompanyMaster (the hidden string table), so it
    ''' lists no company.
    ''' </summary>
    <Fact>
    Public Sub LdCompanyMasterOpensFromItsMenuItem()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuldcompany", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(menu)
        Dim opening = OtherMastersTests.Doing(Sub() item.PerformClick())
        Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = "FrmLDCompanyMaster" AndAlso Not f.IsDisposed)
        Try
            Assert.True(screen.Visible, String.Join("||", opening))
            Assert.False(item.Enabled)
            Assert.True(opening.Count = 0, String.Join("||", opening))
            Assert.Equal(0, CType(OtherMastersTests.Member(screen, "grVWAllData"), DevExpress.XtraGrid.Views.Grid.GridView).RowCount)
        Finally
            OtherMastersTests.Leave((screen, item))
        End Try
    End Sub

End Class

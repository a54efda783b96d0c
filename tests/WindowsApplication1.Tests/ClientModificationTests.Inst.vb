Imports System.Windows.Forms
Imports Xunit

' The client modifications of institutional clients: each menu
' item opens its screen for the seeded user after an HO login, through the menu handler's own checks, and the
' brokerage change loads the brokerage set for a client. Needs the local database and an X display.
Partial Public Class ClientModificationTests
    Private Shared ReadOnly InstProgram As Reflection.Assembly = GetType(WindowsApplication1.frmLogin).Assembly
    Private Const InstAny As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static

    ''' <summary>Logs in as frmLogin does and gives frmMenu, the default instance the screens name.</summary>
    Private Shared Function InstLoggedInMenu(Optional branch As Boolean = False) As WindowsApplication1.frmMenu
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            Assert.Empty(LoginTests.Answering(Sub()
                                                  ok = login.OnLoginLoad()
                                                  InstProgram.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, If(branch, 1, 0))
                                                  ok = ok AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate()
                                              End Sub))
            Assert.True(ok)
        End Using
        Dim forms = InstProgram.GetType("WindowsApplication1.My.MyProject").GetProperty("Forms", InstAny).GetValue(Nothing)
        Dim menu As WindowsApplication1.frmMenu = forms.GetType().GetProperty("frmMenu", InstAny).GetValue(forms)
        menu.Show()
        Application.DoEvents()
        Return menu
    End Function

    <Theory>
    <InlineData("mnuldclbrokchange", "FrmCyteVoforInstclient")>
    Public Sub InstMenuItemOpensItsScreen(item As String, screen As String)
        Dim menu = OtherMastersTests.LoggedInMenu(company:=OtherMastersTests.CompanyShowing(item))
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(item, InstAny).GetValue(menu)
        Try
            Dim shown = LoginTests.Answering(Sub()
                                                 button.PerformClick()
                                                 Application.DoEvents()
                                             End Sub)
            Dim opened = menu.MdiChildren.Where(Function(f) f.GetType().Name = screen).ToList()
            Assert.True(opened.Count = 1, String.Join(" | ", shown))
            Assert.True(opened(0).Visible)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            button.Enabled = True
        End Try
    End Sub
    ''' <summary>The brokerage change: Refresh without a client shows the screen's message; with the firm chosen and the
    ''' client INST01 (db/123_client_modification_inst.sql) it loads the client's brokerage set into the five grids; a
    ''' jobbing slab closed at a date and its open-ended follow-on row with a new code are saved (the grids' files go
    ''' to the FTP host, sp_cmcytevoslab keeps them and puts the client's brokerage master up for verification) and
    ''' Refresh reads them back; on a Branch login its queries and save go through the service's host.</summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub InstBrokerageChangeLoadsAndSavesTheClientsBrokerage(branch As Boolean)
        Dim host As Process = If(branch, BranchLoginTests.StartedHost(), Nothing)
        Dim menu As WindowsApplication1.frmMenu = Nothing
        Dim button As DevExpress.XtraBars.BarItem = Nothing
        Dim ftp As New AdminUtilitiesTests.FtpReceiver()
        Try
            menu = OtherMastersTests.LoggedInMenu(branch, OtherMastersTests.CompanyShowing("mnuldclbrokchange", branch))
            button = menu.GetType().GetProperty("mnuldclbrokchange", InstAny).GetValue(menu)
            LoginTests.Answering(Sub() button.PerformClick())
            Dim f As Form = menu.MdiChildren.Single(Function(x) x.GetType().Name = "FrmCyteVoforInstclient")
            Dim ctl = Function(name As String) f.GetType().GetProperty(name, InstAny).GetValue(f)
            ctl("ccboFirmnumber").Text = "1"
            InstInvoke(f, "ccboFirmnumber_Validated")
            ctl("Rdgrprecselection").SelectedIndex = 0
            Dim refresh As DevExpress.XtraEditors.SimpleButton = ctl("cmdRefresh")
            ' The click on Refresh takes the focus from the firm box.
            refresh.Focus()
            ' The screen's own message (Select Client Code) under its caption.
            Assert.Equal({"ZENSATRO - " & f.Text}, LoginTests.Answering(Sub() refresh.PerformClick()))
            ctl("ctxtldclientcode").Text = "INST01"
            InstInvoke(f, "ctxtldclientcode_Validated")
            Assert.Equal("INSTITUTION ONE FUND", ctl("lblclientname").Text)
            For Each kind In {"jobbingbrok|cjobbingbrokcode|NSE|JB01", "jobbingbrok|cjobbingbrokcode|BSE|JB02", "deliverybrok|cdeliverybrokcode|NSE|DB01",
                              "turnover|cturnoverbrokcode|NSE|TB01", "extracharges|cextrachargescode|NSE|EC01", "carrybrok|ccarrybrokcode|NSE|CB01"}
                Dim k = kind.Split("|"c)
                ReportsTests.Execute("INSERT INTO zensatro.tblstcildcl" & k(0) & " (cldowncode, cfirmnumber, cexchcode, cbooktype, cgroupcode, nprouctcode, " & k(1) &
                            ", dvalidupto, dmodifieddate, cmaker, nbroktransactionno) VALUES ('INST01', '1', '" & k(2) & "', 'N', 'G1', 1, '" & k(3) & "', date '2030-03-31', now(), 'CCMADMIN', 0)")
            Next
            Dim refreshing = LoginTests.Answering(Sub() refresh.PerformClick())
            Assert.DoesNotContain("ZENSATRO - " & f.Text, refreshing)
            Dim rows = Function(grid As String) CType(CType(ctl(grid), DevExpress.XtraGrid.GridControl).DataSource, DataTable)
            Assert.Equal({"JB02", "JB01"}, rows("grconldjobbingbrokerage").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("BROKCODE"))).ToArray())
            Assert.Equal("DB01", rows("grconlddeliverybrokerage").Rows(0)("BROKCODE"))
            Assert.Equal("TB01", rows("grconldturnoverbrokerage").Rows(0)("BROKCODE"))
            Assert.Equal("EC01", rows("grconldextrabrokerage").Rows(0)("BROKCODE"))
            Assert.Equal("CB01", rows("grconldcarryforwardbrokerage").Rows(0)("BROKCODE"))
            Assert.True(CType(ctl("cmdSave"), Control).Enabled)

            ' The BSE slab ends on a Friday: leaving its valid-upto date adds the open-ended row, which takes the new code.
            Dim jobbing As DevExpress.XtraGrid.Views.Grid.GridView = ctl("grvwldjobbingbrokerage")
            ' The date typed in its cell and Enter leave the firm box alone (its Validated cleared the client's name).
            OtherMastersTests.OnCell(jobbing, 0, "DVALIDUPTO", "29/03/2030", Keys.Enter)
            Assert.Equal("INSTITUTION ONE FUND", ctl("lblclientname").Text)
            Assert.Empty(LoginTests.Answering(Sub() jobbing.FocusedColumn = jobbing.Columns("BROKCODE")))
            Assert.Equal(3, jobbing.RowCount)
            Assert.Equal({"JB02", "BSE", "INST01"}, {CStr(jobbing.GetRowCellValue(2, "BROKCODE")), CStr(jobbing.GetRowCellValue(2, "CEXCHCODE")), CStr(jobbing.GetRowCellValue(2, "CLDOWNCODE"))})
            jobbing.SetRowCellValue(2, "BROKCODE", "JB09")
            Dim save As DevExpress.XtraEditors.SimpleButton = ctl("cmdSave")
            ' No at the screen's question sends the files but keeps the brokerage as it was.
            Assert.Equal({"Do You Want To save the Record"}, OtherMastersTests.Doing(Sub() save.PerformClick(), DialogResult.No))
            Assert.Equal("JB02", OtherMastersTests.Rows("select cjobbingbrokcode from tblstcildcljobbingbrok where cldowncode = 'INST01' and cexchcode = 'BSE'").Rows(0)(0))
            Assert.Equal({"Do You Want To save the Record", "Record Saved Successfully"}, OtherMastersTests.Doing(Sub() save.PerformClick()))
            Assert.Equal(10, ftp.Received.Count)
            Assert.False(save.Enabled)
            InstInvoke(f, "ccboFirmnumber_Validated")
            ctl("ctxtldclientcode").Text = "INST01"
            InstInvoke(f, "ctxtldclientcode_Validated")
            Assert.DoesNotContain("ZENSATRO - " & f.Text, LoginTests.Answering(Sub() refresh.PerformClick()))
            Assert.Equal({"JB02", "JB09", "JB01"}, rows("grconldjobbingbrokerage").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("BROKCODE"))).ToArray())
            Assert.Equal({New Date(2030, 3, 29), New Date(2999, 12, 31)}, rows("grconldjobbingbrokerage").Rows.Cast(Of DataRow).Take(2).Select(Function(r) CDate(r("DVALIDUPTO"))).ToArray())
            Assert.Equal("CB01", rows("grconldcarryforwardbrokerage").Rows(0)("BROKCODE"))
            Dim master = OtherMastersTests.Rows("select cstatus, cclientname from tblldbrokclmast where cldowncode = 'INST01' and cfirmnumber = '1'")
            Assert.Equal({"I", "INSTITUTION ONE FUND"}, {CStr(master.Rows(0)(0)), CStr(master.Rows(0)(1))})
        Finally
            InstLeaveBrokerageChange(menu, button, ftp)
            If host IsNot Nothing Then
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
                host.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>The brokerage change's other selection: the firm's branch lists its families (ldbo.famaccts), the family its
    ''' institutional clients (ldbo.accountdetail); Refresh loads the client checked in the list and Save keeps its changed
    ''' delivery code; Escape clears the form and Exit closes it, each once confirmed.</summary>
    <Fact>
    Public Sub InstBrokerageChangeFindsItsClientsByBranchAndFamily()
        Dim menu As WindowsApplication1.frmMenu = Nothing
        Dim button As DevExpress.XtraBars.BarItem = Nothing
        Dim ftp As New AdminUtilitiesTests.FtpReceiver()
        Try
            menu = OtherMastersTests.LoggedInMenu(company:=OtherMastersTests.CompanyShowing("mnuldclbrokchange"))
            button = menu.GetType().GetProperty("mnuldclbrokchange", InstAny).GetValue(menu)
            LoginTests.Answering(Sub() button.PerformClick())
            Dim f As Form = menu.MdiChildren.Single(Function(x) x.GetType().Name = "FrmCyteVoforInstclient")
            Dim ctl = Function(name As String) f.GetType().GetProperty(name, InstAny).GetValue(f)
            ctl("ccboFirmnumber").Text = "1"
            InstInvoke(f, "ccboFirmnumber_Validated")
            ctl("Rdgrprecselection").SelectedIndex = 1
            ctl("rdgrpclienttype").SelectedIndex = 0
            ctl("ccboBranch").EditValue = "HO"
            InstInvoke(f, "ccboBranch_Validated")
            ctl("ccbofamily").EditValue = "INSTFAM"
            InstInvoke(f, "ccbofamily_Validated")
            Dim clients As DevExpress.XtraEditors.CheckedComboBoxEdit = ctl("ccboclient")
            Assert.Equal({"INST01"}, clients.Properties.Items.Cast(Of Object).Select(Function(i) CStr(CType(i, DevExpress.XtraEditors.Controls.CheckedListBoxItem).Value)).ToArray())
            clients.EditValue = "INST01"
            ReportsTests.Execute("INSERT INTO zensatro.tblstcildcldeliverybrok (cldowncode, cfirmnumber, cexchcode, cbooktype, cgroupcode, nprouctcode, cdeliverybrokcode, dvalidupto, dmodifieddate, cmaker, nbroktransactionno) VALUES ('INST01', '1', 'NSE', 'N', 'G1', 1, 'DB01', date '2030-03-31', now(), 'CCMADMIN', 0)")
            Assert.Empty(OtherMastersTests.Doing(Sub() CType(ctl("cmdRefresh"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
            CType(ctl("grvwlddeliverybrokerage"), DevExpress.XtraGrid.Views.Grid.GridView).SetRowCellValue(0, "BROKCODE", "DB07")
            Assert.Equal({"Do You Want To save the Record", "Record Saved Successfully"}, OtherMastersTests.Doing(Sub() CType(ctl("cmdSave"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
            Assert.Equal("DB07", OtherMastersTests.Rows("select cdeliverybrokcode from tblstcildcldeliverybrok where cldowncode = 'INST01'").Rows.Cast(Of DataRow).Single()(0))
            ' Escape clears the form once confirmed; Exit closes it once confirmed.
            Dim keyDown = f.GetType().GetMethod("FrmCyteVoforInstclient_KeyDown", InstAny)
            Assert.Equal({"Do You Want To Clear the Form"}, OtherMastersTests.Doing(Sub() keyDown.Invoke(f, {f, New KeyEventArgs(Keys.Escape)})))
            Assert.Equal("", clients.Text)
            Assert.Equal({"Do You Want To Exit"}, OtherMastersTests.Doing(Sub() CType(ctl("cmdExit"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
            Assert.True(f.IsDisposed)
        Finally
            InstLeaveBrokerageChange(menu, button, ftp)
        End Try
    End Sub

    ''' <summary>Stops the FTP host, removes INST01's brokerage and its brokerage master, closes the screens and logs out of a
    ''' Branch login.</summary>
    Private Shared Sub InstLeaveBrokerageChange(menu As WindowsApplication1.frmMenu, button As DevExpress.XtraBars.BarItem, ftp As IDisposable)
        ftp.Dispose()
        ReportsTests.Execute("DELETE FROM zensatro.tblldbrokclmast WHERE cldowncode = 'INST01'")
        For Each kind In {"jobbingbrok", "deliverybrok", "turnover", "extracharges", "carrybrok"}
            ReportsTests.Execute("DELETE FROM zensatro.tblstcildcl" & kind & " WHERE cldowncode = 'INST01'")
        Next
        If menu IsNot Nothing Then
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
        End If
        If button IsNot Nothing Then button.Enabled = True
        InstProgram.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
    End Sub

    Private Shared Sub InstInvoke(f As Form, handler As String)
        LoginTests.Answering(Sub() f.GetType().GetMethod(handler, InstAny).Invoke(f, {f, EventArgs.Empty}))
    End Sub
End Class

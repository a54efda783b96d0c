Imports System.Windows.Forms
Imports Xunit

' Client Bank Change (frmBankDetailMaster): the client BNKMOD01, entered through the client master's
' save with one bank account (db/135_bank_modification.sql), as the menu item opens the screen after an HO login.
Partial Public Class ClientModificationTests

    ''' <summary>The client code loads the client's bank rows; Edit changes the account's IFSC and Add adds another
    ''' account, each saved on Yes and read back into the grid from the database, and Close closes it; on a Branch login
    ''' through the service's host.</summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub BankChangeLoadsChangesAndAddsTheClientsBanks(branch As Boolean)
        Dim host As Process = If(branch, BranchLoginTests.StartedHost(), Nothing)
        Dim menu = InstLoggedInMenu(branch)
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuldBankModification", InstAny).GetValue(menu)
        Try
            Assert.Empty(LoginTests.Answering(Sub() button.PerformClick()))
            Dim f As Form = menu.MdiChildren.Single(Function(x) x.GetType().Name = "frmBankDetailMaster")
            Dim ctl = Function(name As String) As Object
                          Dim p = f.GetType().GetProperty(name, InstAny)
                          Return If(p IsNot Nothing, p.GetValue(f), f.GetType().GetField(name, InstAny).GetValue(f))
                      End Function
            Dim toolbar = Function(name As String) As List(Of String)
                              Dim item = CType(ctl("brMainMenu"), DevExpress.XtraBars.BarManager).Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = name)
                              Return AdminUtilitiesTests.AnsweringYes(Sub() item.PerformClick())
                          End Function
            Dim rows = Function() CType(CType(ctl("grConldbankdetails"), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows.Cast(Of DataRow).ToList()

            ctl("ctxtclientcode").Text = "BNKMOD01"
            LoginTests.Answering(Sub() f.GetType().GetMethod("ctxtclientcode_Validated", InstAny).Invoke(f, {ctl("ctxtclientcode"), EventArgs.Empty}))
            Assert.Equal("BANK CHANGER", ctl("ctxtClientName").Text)
            Assert.Equal({"50100012345"}, rows().Select(Function(r) CStr(r("LEBAD_BENEF_ACCT_NO"))).ToArray())
            Assert.Equal("HDFC0000001", ctl("ctxtldbrcode").Text)

            Assert.Empty(toolbar("Edit"))
            Assert.True(CType(ctl("ctxtldbrcode"), Control).Enabled)
            ctl("ctxtldbrcode").Text = "HDFC0000999"
            Dim saved = toolbar("Save")
            Assert.Contains("Are you sure to save data", saved)
            Assert.Contains("Bank A/c 50100012345 changed", saved)
            Assert.Equal({"HDFC BANK", "HDFC0000999"}, {rows().Single()("LEBAD_BENEF_BANK_NAME"), rows().Single()("LEBAD_BENEF_ACCT_IFSC_CODE")})
            Assert.False(CType(ctl("ctxtldbrcode"), Control).Enabled)

            toolbar("Add")
            Assert.Equal("", ctl("ctxtldbankacno").Text)
            ctl("leldBankName").EditValue = "ICIC"
            ctl("leldBankName").Text = "ICICI BANK"
            ctl("ctxtldbankacno").Text = "00012345678"
            ctl("leldbankactype").EditValue = "CA"
            ctl("ctxtldbrcode").Text = "ICIC0000001"
            ctl("ctxtldbankmicr").Text = "400229001"
            Assert.Contains("Bank A/c 00012345678 added", toolbar("Save"))
            Dim added = rows().Single(Function(r) CStr(r("LEBAD_BENEF_ACCT_NO")) = "00012345678")
            Assert.Equal({"ICIC", "CA", "ICIC0000001", "400229001"}, {added("LEBAD_BENEF_BANK_CODE"), added("LEBAD_BENEF_ACCT_TYPE"), added("LEBAD_BENEF_ACCT_IFSC_CODE"), added("LEBAD_BENEF_MICR_CODE")})
            Assert.Equal(2, rows().Count)

            ' The same account again is refused; Escape drops the entry and shows the saved rows again.
            toolbar("Add")
            ctl("leldBankName").EditValue = "ICIC"
            ctl("ctxtldbankacno").Text = "00012345678"
            Assert.Contains("Bank A/c 00012345678 already exists for the client", toolbar("Save"))
            Assert.Equal({"Are you sure to cancel"}, AdminUtilitiesTests.AnsweringYes(Sub() f.GetType().GetMethod("frmBankDetailMaster_KeyDown", InstAny).Invoke(f, {f, New KeyEventArgs(Keys.Escape)})))
            Assert.False(CType(ctl("ctxtldbankacno"), Control).Enabled)
            Assert.Equal("50100012345", ctl("ctxtldbankacno").Text)
            ' An account with a blank Ac. No. is added with the procedure's answer.
            toolbar("Add")
            ctl("leldBankName").EditValue = "ICIC"
            Assert.Contains("Bank A/c  added", toolbar("Save"))

            ' Close asks and, on Yes, closes the screen and gives the menu item back.
            Assert.Equal({"Do you want to close this form?"}, toolbar("Close"))
            Assert.True(f.IsDisposed)
            Assert.True(button.Enabled)
        Finally
            ReportsTests.Execute("DELETE FROM zensatro.tblldclbankdetails WHERE cbankcode = 'ICIC' AND coalesce(cbankaccountnumber, '00012345678') = '00012345678'")
            ReportsTests.Execute("UPDATE zensatro.tblldclbankdetails SET cifsccode = 'HDFC0000001' WHERE cbankaccountnumber = '50100012345'")
            For Each x In menu.MdiChildren
                x.Dispose()
            Next
            button.Enabled = True
            InstProgram.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
            If host IsNot Nothing Then
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
                host.Dispose()
            End If
        End Try
    End Sub
End Class

Imports System.Windows.Forms
Imports Xunit

' The Beneficiary Master.
Partial Public Class LdGeneralMastersTests
    ''' <summary>Beneficiary Master shows each account's own NBFC approval, and the description of an account whose product
    ''' is not in the product list (FrmLdBeneficiaryMaster.2.2.vb).</summary>
    <Fact>
    Public Sub BeneficiaryMasterShowsEachAccountsOwnApprovalAndDescription()
        Dim menu = LoggedInMenu()
        ReportsTests.Execute("insert into ldbo.tblbeneficiarymaster values ('1', 'IN300100', '00099101', 'NBFC ONE', 'N', 'CASH', 1, 1, 'NSE', 0, 0), " &
                             "('1', 'IN300100', '00099102', 'NBFC TWO', 'N', 'CASH', 1, 1, 'NSE', 0, 0), ('1', 'IN300100', '00099103', 'NO PRODUCT', 'N', 'CASH', 9, 0, 'NSE', 0, 0)")
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuldBenefiaryMaster", Any).GetValue(menu)
        Try
            Dim screen = Opened(menu, item, "FrmLdBeneficiaryMaster")
            Dim accounts As DevExpress.XtraGrid.Views.Grid.GridView = Field(screen, "grVwBenefiaryAcc")
            Dim approved As DevExpress.XtraEditors.CheckEdit = Field(screen, "ChkNBFCApproved")
            For Each code In {"00099101", "00099102"}
                Replying("OK", Sub() accounts.FocusedRowHandle = accounts.LocateByValue("Beneficiary Code", code))
                Assert.True(approved.Checked, code)
            Next
            Replying("OK", Sub() accounts.FocusedRowHandle = accounts.LocateByValue("Beneficiary Code", "00099103"))
            Assert.Equal("NO PRODUCT", Field(screen, "cTxtAccDescription").Text)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
            ReportsTests.Execute("delete from ldbo.tblbeneficiarymaster where cbendpcode in ('00099101', '00099102', '00099103')")
        End Try
    End Sub

    ''' <summary>Beneficiary Master's Edit refuses to save an account whose DP id the ticked firm's depository master does
    ''' not hold, and the stored account stays as it was (FrmLdBeneficiaryMaster.3.2.vb).</summary>
    <Fact>
    Public Sub BeneficiaryMasterRefusesAnUpdateForADpIdTheFirmDoesNotHold()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuldBenefiaryMaster", Any).GetValue(menu)
        Try
            Dim screen = Opened(menu, item, "FrmLdBeneficiaryMaster")
            AddAccount(screen, "12099906", "00099007")
            Field(screen, "cTxtAccDescription").Text = "POOL ONLY"
            Assert.Contains("ZENSATRO -Beneficiary Master: Saved Successfully.", Click(screen, "Save", "Yes"))
            Dim accounts As DevExpress.XtraGrid.Views.Grid.GridView = Field(screen, "grVwBenefiaryAcc")
            Replying("OK", Sub() accounts.FocusedRowHandle = accounts.LocateByValue("Beneficiary Code", "00099007"))
            Click(screen, "Edit", "OK")
            Field(screen, "cTxtAccDescription").Text = "POOL TWO"
            Dim shown = Click(screen, "Save", "Yes")
            Assert.Contains(shown, Function(m) m.EndsWith("Beneficiary Dp ID does not exist in Selected Firm."))
            Assert.Equal("POOL ONLY", Scalar("select cdescription from ldbo.tblbeneficiarymaster where cbendpcode = '00099007'"))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
            ReportsTests.Execute("delete from ldbo.tblbeneficiarymaster where cbendpcode = '00099007'")
        End Try
    End Sub
End Class

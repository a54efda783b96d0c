Imports System.Windows.Forms
Imports Xunit

' The courier master's location checks.
Partial Public Class LdGeneralMastersTests
    ''' <summary>A country of 20 characters, which its box takes, saves and is kept as typed.</summary>
    <Fact>
    Public Sub CourierMasterSavesACountryOfTwentyCharacters()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuLDCourier", Any).GetValue(menu)
        Try
            Replying("OK", Sub()
                               item.PerformClick()
                               Application.DoEvents()
                           End Sub)
            Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = "FrmLDCourOrIntroOrAnalystMaster")
            Dim shownTips = Tips(screen)
            Click(screen, "Add", "OK")
            Field(screen, "chkCboEditFirmNo").EditValue = "1"
            Field(screen, "ctxtCode").Text = "I02"
            Field(screen, "ctxtName").Text = "Gulf Couriers"
            Field(screen, "ctxtAdd1").Text = "1 Creek Road"
            Field(screen, "ntxtPincode").Text = "400001"
            CType(Field(screen, "layitemCountry").Control, DevExpress.XtraEditors.TextEdit).Text = "UNITED ARAB EMIRATES"
            Dim saved = Click(screen, "Save", "Yes")
            Assert.True(saved.Any(Function(m) m.EndsWith("Courier Master: Saved Successfully.")), String.Join(" | ", saved.Concat(shownTips)))
            Assert.Equal(1L, CLng(Scalar("select count(*) from ldbo.tblcourier where ccouriercode = 'I02' and ccouriercountry = 'UNITED ARAB EMIRATES'")))
            Assert.Contains(Click(screen, "Delete", "Yes"), Function(m) m.EndsWith("Courier Master: Deleted Successfully."))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub
End Class

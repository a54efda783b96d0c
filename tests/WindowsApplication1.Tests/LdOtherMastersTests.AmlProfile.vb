Imports Xunit

' The AML profile master's save (FrmLDAMLMasterProfile.3.2).
Partial Public Class LdOtherMastersTests
    ''' <summary>A profile whose receipt and payment limits are left blank is saved, its blank limits as 0.</summary>
    <Fact>
    Public Sub AmlProfileMasterSavesBlankReceiptAndPaymentLimitsAsZero()
        Dim menu = LoggedInMenu()
        Try
            Dim screen = Open(menu, "mnuAMLMasterProfile", Nothing)
            Toolbar(screen, "LDBarManager", "Add")
            Member(screen, "CmbFirmNumber").EditValue = "1"
            Member(screen, "cTxtAMCProfileCode").Text = "6"
            Member(screen, "cTxtDailyJobbing").Text = "1000"
            For Each box In {"cTxtDailyReceipt", "cTxtTotalReceipt", "cTxtDailyPayment", "cTxtTotalPaymets"}
                Member(screen, box).Text = ""
            Next
            Dim saved = Toolbar(screen, "LDBarManager", "Save", "Yes", "OK")
            Assert.True(0 = CDec(Scalar("select coalesce(max(ntilldatereceipt), -1) from tblamlmaster where namlprofilecode = 6 and cfirmnumber = '1'")), String.Join(" | ", saved))
            saved = Toolbar(screen, "LDBarManager", "Delete", "Yes", "OK")
            Assert.True(0L = CLng(Scalar("select count(*) from tblamlmaster where namlprofilecode = 6")), String.Join(" | ", saved))
        Finally
            CloseAll(menu)
        End Try
    End Sub
End Class

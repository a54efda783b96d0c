Imports System.Windows.Forms
Imports Xunit

' The cheque book master's number checks and the opening balance print's All boxes.
Partial Public Class LdOtherMastersTests
    ''' <summary>Book number 0 is refused, and a start cheque of fewer digits than the end one (9 to 10) is a valid
    ''' range that saves.</summary>
    <Fact>
    Public Sub ChequeBookMasterRefusesBookZeroAndTakesAStartOfFewerDigits()
        Dim menu = LoggedInMenu()
        Try
            Dim screen = Open(menu, "mnuLdChequeBookMaster", Nothing)
            Dim bar As DevExpress.XtraBars.BarManager = Member(Member(screen, "mnuBarAutomate"), "brMainMenu")
            Toolbar(bar, "Add")
            Member(screen, "chkCboEditFirmNo").EditValue = "1"
            Member(screen, "ctxtBankCode").Text = "HDFC01"
            Member(screen, "ntxtBookNo").Text = "0"
            Member(screen, "ntxtStartCheque").Text = "9"
            Member(screen, "ntxtEndCheque").Text = "10"
            Dim saved = Toolbar(bar, "Save", "Yes", "OK")
            Assert.True(0L = CLng(Scalar("select count(*) from tblchqbook where cbankcode = 'HDFC01' and nbooknumber = 0")), String.Join(" | ", saved))
            Assert.Equal("Cheque Book No must be greater than 0.", CStr(Member(screen, "StatusLblCaption")))

            Member(screen, "ntxtBookNo").Text = "3"
            saved = Toolbar(bar, "Save", "Yes", "OK")
            Assert.True(1L = CLng(Scalar("select count(*) from tblchqbook where cbankcode = 'HDFC01' and nbooknumber = 3 and nstartchequeno = 9 and nendchequeno = 10")), String.Join(" | ", saved))
            Toolbar(bar, "Browse", "9")
            Toolbar(bar, "Delete", "Yes", "OK")
            Assert.Equal(0L, CLng(Scalar("select count(*) from tblchqbook where nbooknumber = 3")))
        Finally
            CloseAll(menu)
        End Try
    End Sub

    ''' <summary>With the All branch and All exchange boxes ticked as the print loads them, it lists every exchange's
    ''' and branch's balances: the second firm's MCX ones too, whatever code the disabled editors show.</summary>
    <Fact>
    Public Sub OpeningBalancePrintWithAllBoxesTickedListsEveryExchangesBalances()
        Dim menu = LoggedInMenu()
        Dim print As Form = Nothing
        Try
            Dim screen = Open(menu, "mnuOpeningBalance", Nothing)
            Answering(Sub() CType(Member(screen, "BtnPrinter"), DevExpress.XtraEditors.SimpleButton).PerformClick())
            print = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType().Name = "FrmLDOpeningBalPrint")
            Assert.Equal(CheckState.Checked, CType(Member(print, "ChkAllExchange"), DevExpress.XtraEditors.CheckEdit).CheckState)
            Assert.Equal(CheckState.Checked, CType(Member(print, "ChkAllBranch"), DevExpress.XtraEditors.CheckEdit).CheckState)
            Dim printed = Answering(Sub() CType(Member(print, "SimpleButton1"), DevExpress.XtraEditors.SimpleButton).PerformClick())
            Assert.True(printed.Contains("C001 ANIL KUMAR 2500.00 ") AndAlso printed.Contains("C002 BINA SHAH  2500.00"), String.Join(" | ", printed))
        Finally
            If print IsNot Nothing Then print.Dispose()
            CloseAll(menu)
        End Try
    End Sub
End Class

Imports System.Windows.Forms
Imports Xunit

' The brokerage change for institutional clients (FrmCyteVoforInstclient):
' a holiday that is not the firm's first is refused as a valid-upto date, a jobbing row is not left without its date,
' and a client code is found under several ticked families. Needs the local database and an X display.
Partial Public Class ClientModificationTests

    ''' <summary>Opens the brokerage change for firm 1 after an HO login and gives the screen.</summary>
    Private Shared Function CyteOpened(ByRef menu As WindowsApplication1.frmMenu, ByRef button As DevExpress.XtraBars.BarItem) As Form
        menu = OtherMastersTests.LoggedInMenu(company:=OtherMastersTests.CompanyShowing("mnuldclbrokchange"))
        button = menu.GetType().GetProperty("mnuldclbrokchange", InstAny).GetValue(menu)
        Dim b = button
        LoginTests.Answering(Sub() b.PerformClick())
        Dim f As Form = menu.MdiChildren.Single(Function(x) x.GetType().Name = "FrmCyteVoforInstclient")
        f.GetType().GetProperty("ccboFirmnumber", InstAny).GetValue(f).Text = "1"
        InstInvoke(f, "ccboFirmnumber_Validated")
        Return f
    End Function

    ''' <summary>Refresh loads INST01's jobbing rows of the exchanges named, each open-ended.</summary>
    Private Shared Function CyteJobbing(f As Form, ParamArray exchanges As String()) As DevExpress.XtraGrid.Views.Grid.GridView
        Dim ctl = Function(name As String) f.GetType().GetProperty(name, InstAny).GetValue(f)
        ctl("Rdgrprecselection").SelectedIndex = 0
        ctl("ctxtldclientcode").Text = "INST01"
        InstInvoke(f, "ctxtldclientcode_Validated")
        For Each x In exchanges
            ReportsTests.Execute("INSERT INTO zensatro.tblstcildcljobbingbrok (cldowncode, cfirmnumber, cexchcode, cbooktype, cgroupcode, nprouctcode, cjobbingbrokcode, dvalidupto, dmodifieddate, cmaker, nbroktransactionno) VALUES ('INST01', '1', '" & x & "', 'N', 'G1', 1, 'JB01', date '2999-12-31', now(), 'CCMADMIN', 0)")
        Next
        Assert.DoesNotContain("ZENSATRO - " & f.Text, LoginTests.Answering(Sub() CType(ctl("cmdRefresh"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
        Return ctl("grvwldjobbingbrokerage")
    End Function

    ''' <summary>A valid-upto date on the firm's second holiday (db/126 seeds its first) is refused and set back to the
    ''' open-ended date, so no follow-on row is added.</summary>
    <Fact>
    Public Sub CyteBrokerageChangeRefusesAnyHolidayOfTheFirm()
        Dim menu As WindowsApplication1.frmMenu = Nothing
        Dim button As DevExpress.XtraBars.BarItem = Nothing
        Dim ftp As New AdminUtilitiesTests.FtpReceiver()
        ReportsTests.Execute("INSERT INTO ldbo.tblholidaymaster VALUES ('1', DATE '2030-04-02', 'Test Holiday', 0, '2029-2030', 'CCMADMIN')")
        Try
            Dim jobbing = CyteJobbing(CyteOpened(menu, button), "NSE")
            OtherMastersTests.OnCell(jobbing, 0, "DVALIDUPTO", "02/04/2030", Keys.Enter)
            Assert.Contains("Entered date has holiday", OtherMastersTests.Doing(Sub() jobbing.FocusedColumn = jobbing.Columns("BROKCODE")))
            Assert.Equal(1, jobbing.RowCount)
            Assert.Equal(New Date(2999, 12, 31), CDate(jobbing.GetRowCellValue(0, "DVALIDUPTO")))
        Finally
            ReportsTests.Execute("DELETE FROM ldbo.tblholidaymaster WHERE cfirmnumber = '1' AND dholiday = DATE '2030-04-02'")
            InstLeaveBrokerageChange(menu, button, ftp)
        End Try
    End Sub

    ''' <summary>Leaving a jobbing row whose valid-upto date is empty shows the message and keeps the row focused.</summary>
    <Fact>
    Public Sub CyteBrokerageChangeKeepsAJobbingRowWithoutItsDate()
        Dim menu As WindowsApplication1.frmMenu = Nothing
        Dim button As DevExpress.XtraBars.BarItem = Nothing
        Dim ftp As New AdminUtilitiesTests.FtpReceiver()
        Try
            Dim jobbing = CyteJobbing(CyteOpened(menu, button), "NSE", "BSE")
            jobbing.FocusedRowHandle = 0
            jobbing.FocusedColumn = jobbing.Columns("DVALIDUPTO")
            jobbing.SetRowCellValue(0, "DVALIDUPTO", DBNull.Value)
            Assert.Equal({"Enter Valid upto date"}, OtherMastersTests.Doing(Sub() jobbing.FocusedRowHandle = 1))
            Assert.Equal(0, jobbing.FocusedRowHandle)
        Finally
            InstLeaveBrokerageChange(menu, button, ftp)
        End Try
    End Sub

    ''' <summary>With two families ticked, the client code of one of them is found and its name shown.</summary>
    <Fact>
    Public Sub CyteBrokerageChangeFindsTheClientUnderSeveralFamilies()
        Dim menu As WindowsApplication1.frmMenu = Nothing
        Dim button As DevExpress.XtraBars.BarItem = Nothing
        Dim ftp As New AdminUtilitiesTests.FtpReceiver()
        ReportsTests.Execute("INSERT INTO ldbo.famaccts (firmnumber, oowncode, fibsacct, brcode, ninstfamily, nactive) VALUES ('1', 'INSTFAM2', 'INSTITUTION FAMILY 2', 'HO', 1, 1)")
        Try
            Dim f = CyteOpened(menu, button)
            Dim ctl = Function(name As String) f.GetType().GetProperty(name, InstAny).GetValue(f)
            ctl("Rdgrprecselection").SelectedIndex = 1
            ctl("ccboBranch").EditValue = "HO"
            InstInvoke(f, "ccboBranch_Validated")
            ctl("ccbofamily").EditValue = "INSTFAM, INSTFAM2"
            Assert.Equal("INSTFAM, INSTFAM2", ctl("ccbofamily").Text)
            ctl("Rdgrprecselection").SelectedIndex = 0
            ctl("ctxtldclientcode").Text = "INST01"
            Assert.Empty(OtherMastersTests.Doing(Sub() f.GetType().GetMethod("ctxtldclientcode_Validated", InstAny).Invoke(f, {f, EventArgs.Empty})))
            Assert.Equal("INSTITUTION ONE FUND", ctl("lblclientname").Text)
        Finally
            ReportsTests.Execute("DELETE FROM ldbo.famaccts WHERE oowncode = 'INSTFAM2'")
            InstLeaveBrokerageChange(menu, button, ftp)
        End Try
    End Sub
End Class

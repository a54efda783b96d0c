Imports System.Windows.Forms
Imports Xunit

' The CTCL IP Branch Master's save over several firms.
Partial Public Class CompanyMastersTests
    ''' <summary>
    ''' CTCL IP Branch Master: a branch saved for two firms, the first of which already has an IP address for it, shows
    ''' that firm's failure, not the second firm's success.
    ''' </summary>
    <Fact>
    Public Sub IpAndBranchMasterShowsAnEarlierFirmsFailedSave()
        Dim opened = OtherMastersTests.Opened("mnuIpandBranchMaster", "FrmLdIpAndBranchMaster")
        Dim screen = opened.Screen
        Try
            OtherMastersTests.Click(screen, "Add")
            Dim firms As DevExpress.XtraGrid.Views.Grid.GridView = OtherMastersTests.Member(screen, "grvwFirmDetails")
            Dim first = CStr(firms.GetRowCellValue(0, "CFIRMNUMBER")).Trim()
            Dim second = CStr(firms.GetRowCellValue(1, "CFIRMNUMBER")).Trim()
            Rows("insert into tblctclgrpserver (cfirmnumber, cctclipaddress, cctclbranchcode) values ('" & first & "', '10.1.1.80', 'CB80')")
            OtherMastersTests.Type(screen, "CtxtBranchCode", "CB80")
            OtherMastersTests.Type(screen, "ctxtipAddress", "10.1.1.81")
            Tick(screen, "grvwFirmDetails", "CFIRMNUMBER", "SEL", first, second)
            Dim saved = OtherMastersTests.Click(screen, "Save")
            Assert.True(saved.Any(Function(m) m.Contains("CTCL branch CB80 of firm " & first & " already has an IP address")), String.Join("|", saved))
            Assert.DoesNotContain("Record Saved Successfully", saved)
        Finally
            OtherMastersTests.Leave(opened)
            Rows("delete from tblctclgrpserver where cctclbranchcode = 'CB80'")
        End Try
    End Sub
End Class

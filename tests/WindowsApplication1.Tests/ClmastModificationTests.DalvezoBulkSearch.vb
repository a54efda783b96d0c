Imports System.Windows.Forms
Imports Xunit

' The Dalvezo bulk search as the menu opens it for the seeded user after an HO login.
Partial Public Class ClmastModificationTests
    ''' <summary>The Dalvezo bulk search by client name finds the client of a name typed with a space before it.</summary>
    <Fact>
    Public Sub DalvezoBulkSearchFindsTheClientOfANameTypedAfterASpace()
        Dim client = {"tblclmast (ncommonclientnumber, cclientcode, cclientname) values (1311, 'PCR1311', 'PCR NAME CLIENT')",
                      "tblcldetails (ncommonclientnumber, cpannumber, cclientcity) values (1311, 'PCRZZ1311K', 'MUMBAI')",
                      "tblldcldetails (ncommonclientnumber, cfirmnumber, cowncode) values (1311, 'F31', 'PCR1311')",
                      "tblldcldpbank (ncommonclientnumber, cfirmnumber, cbranchcode) values (1311, 'F31', 'B31')",
                      "tblldclcontactinfo (ncommonclientnumber, cfirmnumber) values (1311, 'F31')",
                      "tblldcldocuments (ncommonclientnumber, cpassportno) values (1311, 'P1311')",
                      "tblldclcostinfo (ncommonclientnumber, cstatus) values (1311, 'A')"}
        Dim search = OtherMastersTests.Opened("mnuDalvezoBulkSearch", "FrmDalvezoBulkSearch")
        Try
            For Each row In client
                ReportsTests.Execute("insert into " & row)
            Next
            Dim screen = search.Screen
            OtherMastersTests.Member(screen, "RadioGroup1").SelectedIndex = 1
            OtherMastersTests.Type(screen, "cTxtClientName", " PCR NAME CLIENT")
            Assert.Empty(OtherMastersTests.Doing(Sub() CType(OtherMastersTests.Member(screen, "BtnSearch"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
            Dim grid As DevExpress.XtraGrid.Views.Grid.GridView = OtherMastersTests.Member(screen, "grVwSearchName")
            Assert.Contains("PCR1311", Enumerable.Range(0, grid.RowCount).Select(Function(r) CStr(grid.GetRowCellValue(r, "ClientCode"))))
        Finally
            OtherMastersTests.Leave(search)
            For Each row In client
                ReportsTests.Execute("delete from " & row.Split(" "c)(0) & " where ncommonclientnumber = 1311")
            Next
        End Try
    End Sub

    ''' <summary>The Dalvezo bulk search of an imported file of one PAN and name line finds the clients of that PAN
    ''' (BULK1 and BULK2, db/164).</summary>
    <Fact>
    Public Sub DalvezoBulkSearchFindsTheClientsOfAFilesFirstLine()
        Dim search = OtherMastersTests.Opened("mnuDalvezoBulkSearch", "FrmDalvezoBulkSearch")
        Dim file = IO.Path.GetTempFileName()
        Try
            IO.File.WriteAllLines(file, {"BLKPS1640K,BULK SEARCH ONE"})
            Dim screen = search.Screen
            OtherMastersTests.Member(screen, "RadioGroup1").SelectedIndex = 0
            OtherMastersTests.Member(screen, "ChkImportFile").Checked = True
            Assert.Equal({"Open"}, OtherMastersTests.Doing(Sub() CType(OtherMastersTests.Member(screen, "BtnSearch"), DevExpress.XtraEditors.SimpleButton).PerformClick(), file:=file))
            Dim grid As DevExpress.XtraGrid.Views.Grid.GridView = OtherMastersTests.Member(screen, "grVwSearchName")
            Assert.Equal({"BULK1", "BULK2"}, Enumerable.Range(0, grid.RowCount).Select(Function(r) CStr(grid.GetRowCellValue(r, "ClientCode"))).OrderBy(Function(c) c))
        Finally
            IO.File.Delete(file)
            OtherMastersTests.Leave(search)
        End Try
    End Sub
End Class

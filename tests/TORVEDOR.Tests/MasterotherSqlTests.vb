Imports System.Text.RegularExpressions
Imports Xunit

' SQL that clsMasterother builds for the branch activation, sub-product and CKYC reconcile screens.
Public Class MasterotherSqlTests
    <Fact>
    Public Sub BranchActivationDoublesTheUsersQuoteButKeepsTheQuotedBranchList()
        ' frmBranchActivation.4.vb passes the ticked branches as the quoted list 'B1','B2'.
        Dim sql As String = New TORVEDOR.clsMasterother().getBranchActivation(New TORVEDOR.clsconnection, 5, "O'NEIL", "", "", 1, "'B1','B2'", "N")
        Assert.Contains("O''NEIL", sql)
        Assert.Contains("'B1','B2'", sql)
        Assert.DoesNotContain("''B1''", sql)
    End Sub

    <Fact>
    Public Sub SubProductListsHaveNoAndRightAfterWhere()
        Dim other As New TORVEDOR.clsMasterother
        Assert.DoesNotMatch("(?i)\bwhere\s+and\b", other.getSubProductMaster(New TORVEDOR.clsconnection, 3, "", "N"))
        Assert.DoesNotMatch("(?i)\bwhere\s+and\b", other.getSubProductMaster(New TORVEDOR.clsconnection, 4, "", "N"))
    End Sub

    <Fact>
    Public Sub CkycReconcileFiltersEachBlockByTheReferenceNumber()
        Dim sql As String = New TORVEDOR.clsMasterother().getViewCkycReconcileData(New TORVEDOR.clsconnection, 1, "CLI1", "REF9", "N")
        Assert.Equal(3, Regex.Matches(sql, "REF9").Count)
    End Sub

    <Fact>
    Public Sub IpVerificationTasksQuoteTheClientCodeAndFirm()
        Dim sql As String = New TORVEDOR.clsMasterother().getIpverification(New TORVEDOR.clsconnection, 3, "", "", "", "C1", "", "", "", "", "", "F1")
        Assert.Contains(" where CLIENTCODE= 'C1' and FIRMNUMBER = 'F1' AND", sql)
    End Sub

    <Fact>
    Public Sub SchemeCodeCheckDoublesTheQuoteInTheCode()
        Dim sql As String = New TORVEDOR.clsMasterother().getVELNEDEXSchemeMaster(New TORVEDOR.clsconnection, 3, "O'BRIEN", "N")
        Assert.Contains("O''BRIEN", sql)
    End Sub

    <Fact>
    Public Sub DepositoryHolidayQuotesTheFirm()
        Dim sql As String = New TORVEDOR.clsMasterother().getHolidaymaster(New TORVEDOR.clsconnection, 11, "12033200", "01/01/2026", "N")
        Assert.Contains("'12033200'", sql)
    End Sub
End Class

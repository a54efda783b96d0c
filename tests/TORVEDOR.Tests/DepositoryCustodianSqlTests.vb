Imports Xunit

' SQL that clsLdmasterdetails builds for the custodian, depository and derivative masters.
Public Class DepositoryCustodianSqlTests
    <Fact>
    Public Sub CustodianUsersOfABranchAreMatchedByLike()
        Dim sql As String = New TORVEDOR.clsLdmasterdetails().getLDCustodian(New TORVEDOR.clsconnection, 7, "", "", "HO", "1")
        Assert.Equal(" SELECT distinct  TRIM(dc.userid)  FROM ldfirmbrlimit dc where dc.ldexchange  = 'CTCLDummyExchange' and dc.ldcustodian = 'CTCLDummyCustodian' and dc.ldbranchcd like 'HO'", sql)
    End Sub

    <Fact>
    Public Sub DepositoryCountClosesItsFirmSubquery()
        Dim sql As String = New TORVEDOR.clsLdmasterdetails().getLDDepositoryMast(New TORVEDOR.clsconnection, 2, "", "O'NEIL", "AB12")
        Assert.Equal("select count(*) as cnt from ldmaster where 1=1 and upper(depcode)='AB12' and firm_code in (select firm_code from firmmast where firmname='O''NEIL')", sql)
    End Sub

    <Fact>
    Public Sub DerivativeSearchFiltersByDepositoryCode()
        Dim sql As String = New TORVEDOR.clsLdmasterdetails().getBravaNixsMast(New TORVEDOR.clsconnection, 7, "D1", "", "")
        Assert.EndsWith("left join ivmast on  ivmast.ldcode=instrument_pool.ldcode  where instrument_pool.lddpcode = 'D1'", sql)
    End Sub
End Class

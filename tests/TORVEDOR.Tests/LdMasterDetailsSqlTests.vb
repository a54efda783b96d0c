Imports Xunit

' SQL that clsLdmasterdetails builds for the LD master screens.
Public Class LdMasterDetailsSqlTests
    <Fact>
    Public Sub FiiIcListWithoutClientHasNoBareWhere()
        Dim sql As String = New TORVEDOR.clsLdmasterdetails().getLdFiiIcXlsFieldMaster(New TORVEDOR.clsconnection, 1, "", "", "", 0, "0")
        Assert.EndsWith(" from ldfiic_lcms_view", sql)
    End Sub

    <Fact>
    Public Sub OptionBrokerageByYearAndMonthIsGrouped()
        Dim sql As String = New TORVEDOR.clsLdmasterdetails().getDisplayOptionBrok(New TORVEDOR.clsconnection, 1, "", "", "A", "1")
        Assert.EndsWith(vbCrLf & "group by BLBR_YEAR,BLBR_MON", sql)
    End Sub

    <Fact>
    Public Sub CustodianOfATerminalIsJoinedOnItsCode()
        Dim sql As String = New TORVEDOR.clsLdmasterdetails().getLDCustodianMaster(New TORVEDOR.clsconnection, 4, "T1", Nothing, "", "", "")
        Assert.EndsWith(" WHERE CP.CP_CODE=CC.CP_CODE AND CC.terminal_code='T1' ", sql)
    End Sub
End Class

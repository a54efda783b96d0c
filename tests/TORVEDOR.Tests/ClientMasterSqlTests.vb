Imports Xunit

' SQL that clsClientMaster builds for the client master's screens.
Public Class ClientMasterSqlTests
    <Fact>
    Public Sub FirmBanksAreFilteredToTheClient()
        Dim sql As String = New TORVEDOR.clsClientMaster().getldFirmdetails(New TORVEDOR.clsconnection, 3, "", "12", "F1")
        Assert.EndsWith(" join clients_adddetails on clients_adddetails.firmcode='F1' where clients_bankdetails.commonclientnumber in (12)", sql)
    End Sub

    <Fact>
    Public Sub SipListOfAClientClosesItsCodeLiteral()
        Dim sql As String = New TORVEDOR.clsClientMaster().getClientintimation(New TORVEDOR.clsconnection, 5, "", "", "", "", "C1", "", "0")
        Assert.Contains(">sysdate and m_sip_mf.buysell", sql)
        Assert.EndsWith("and m_sip_mf.clientcode='C1'", sql)
    End Sub

    <Fact>
    Public Sub IncomeDetailsKeepEveryFilter()
        Dim sql As String = New TORVEDOR.clsClientMaster().getincomedetails(New TORVEDOR.clsconnection, 30, "NEW", "F1", "0")
        Assert.EndsWith(") where totalcount = 30 and totalcount = 30 and firmnumber like '%F1%' and clienttype like '%NEW%'", sql)
    End Sub
End Class

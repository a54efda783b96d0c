Imports Xunit

' SQL that clsMasterLookup builds for the bank master's look-ups (frmBankDetailMaster).
Public Class MasterLookupTests
    <Fact>
    Public Sub FirmCodeWithAsteriskListsTheBanksOfMatchingFirms()
        Dim lookup As New TORVEDOR.clsMasterLookup
        Assert.Equal(" Select BankName, Bankcode From {0}LDBANKMASTER Where FIRMCODE  Like 'F%' Order by BankName",
                     lookup.getLDbanklookup(New TORVEDOR.clsconnection, 1, "F*"))
    End Sub
End Class

Imports Xunit

' SQL that clsMasterLookup builds for the bank master's look-ups (frmBankDetailMaster).
Public Class MasterLookupTests
    <Fact>
    Public Sub FirmCodeWithAsteriskListsTheBanksOfMatchingFirms()
        Dim lookup As New TORVEDOR.clsMasterLookup
        Assert.Equal(" Select BankName, Bankcode From {0}LDBANKMASTER Where FIRMCODE  Like 'F%' Order by BankName",
                     lookup.getLDbanklookup(New TORVEDOR.clsconnection, 1, "F*"))
    End Sub

    <Fact>
    Public Sub AccountTypeLookupReadsTheCodeColumnOfTheOtherSelections()
        Dim lookup As New TORVEDOR.clsMasterLookup
        Assert.Equal(" Select ACCTYPCODE1 id,ACCOUNTDESCRIPTION lookvalue From {0}LDCOMPACCTYPMST",
                     lookup.getAccounttype(New TORVEDOR.clsconnection, 4))
    End Sub
End Class

Imports Xunit

' The nominee screen of the client master (FrmClientMaster_New) lists the states of the typed country
' through clsMasterLookup.getStateLookup, selection 3.
Public Class StateLookupTests
    <Fact>
    Public Sub StatesOfTheTypedCountryAreListedByName()
        Dim lookup As New TORVEDOR.clsMasterLookup
        Assert.Equal(" Select * From {0}LDCOMPSTATEMASTER  Where UPPER(STCOUNTRYNAME) Like 'COTE D''IVOIRE%' Order by STSTATENAME",
                     lookup.getStateLookup(New TORVEDOR.clsconnection, 3, "COTE D'IVOIRE", "No"))
    End Sub

    <Fact>
    Public Sub BlankCountryListsEveryState()
        Dim lookup As New TORVEDOR.clsMasterLookup
        Assert.Equal(" Select * From {0}LDCOMPSTATEMASTER  Order by STSTATENAME",
                     lookup.getStateLookup(New TORVEDOR.clsconnection, 3, "  ", "No"))
    End Sub
End Class

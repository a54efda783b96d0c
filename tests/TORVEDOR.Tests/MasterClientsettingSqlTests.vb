Imports Xunit

' SQL that clsMasterClientsetting builds for the auto process account screens.
Public Class MasterClientsettingSqlTests
    <Fact>
    Public Sub ClientCodeLookUpOfABlankCommonClientNumberStillEndsInANumber()
        ' frmAutoProcessAccount.18.vb hands in the grid row's COMMONCLIENTNUMBER, which a row may lack.
        Dim sql As String = New TORVEDOR.clsMasterClientsetting().getAutoProcessAccount(New TORVEDOR.clsconnection, 12, "", "", "", "", "", "", "", "", "", "N")
        Assert.EndsWith("0", sql)
    End Sub
End Class

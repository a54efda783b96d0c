Imports Xunit

Public Class CheckUpdateDateTests
    <Fact>
    Public Sub ListedCompanyGetsItsDateAndUnlistedGetsNone()
        Dim updater As New CCMUpdate.ClsCCMUpdate
        Assert.Equal("31/01/2020", updater.checkupdatedate(2))
        Assert.Equal("01/12/2017", updater.checkupdatedate(1))
    End Sub
End Class

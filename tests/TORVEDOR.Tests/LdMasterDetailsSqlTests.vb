Imports Xunit

' SQL that clsLdmasterdetails builds for the LD master screens.
Public Class LdMasterDetailsSqlTests
    <Fact>
    Public Sub FiiIcListWithoutClientHasNoBareWhere()
        Dim sql As String = New TORVEDOR.clsLdmasterdetails().getLdFiiIcXlsFieldMaster(New TORVEDOR.clsconnection, 1, "", "", "", 0, "0")
        Assert.EndsWith(" from ldfiic_lcms_view", sql)
    End Sub
End Class

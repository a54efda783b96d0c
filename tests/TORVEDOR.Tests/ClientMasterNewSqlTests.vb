Imports Xunit

' SQL that clsClientMaster_new builds for the import log.
Public Class ClientMasterNewSqlTests
    <Fact>
    Public Sub ImportLogClientCodesAreGroupedOnceAfterTheFilter()
        Dim sql As String = New TORVEDOR.clsClientMaster_new().getreligerimport(New TORVEDOR.clsconnection, 1, "C1", "", "", "", "", "", "", "", "")
        Assert.Equal(" select cclientcode as ""ClientCode"" from tblimportlog  where cclientcode = 'C1'  group by cclientcode ", sql)
    End Sub
End Class

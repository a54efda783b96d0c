Imports Xunit

' SQL that clsClientMaster_new builds for the import log and the bulk search.
Public Class ClientMasterNewSqlTests
    <Fact>
    Public Sub ImportLogClientCodesAreGroupedOnceAfterTheFilter()
        Dim sql As String = New TORVEDOR.clsClientMaster_new().getreligerimport(New TORVEDOR.clsconnection, 1, "C1", "", "", "", "", "", "", "", "")
        Assert.Equal(" select cclientcode as ""ClientCode"" from tblimportlog  where cclientcode = 'C1'  group by cclientcode ", sql)
    End Sub

    <Fact>
    Public Sub BulkSearchByNameAndPanKeepsTheApostropheOfTheTypedName()
        Dim sql As String = New TORVEDOR.clsClientMaster_new().getreligerBulkSearch(New TORVEDOR.clsconnection, 1, "O'BRIEN", 2, "", "ABCDE1234F", "N", "", "O'BRIEN", {"O'BRIEN"})
        Assert.Contains(" and trim(cclientname) = ('O''BRIEN') ", sql)
        Assert.Contains(" and trim(ldfibs.fibsacct) like ('O''BRIEN')", sql)
    End Sub
End Class

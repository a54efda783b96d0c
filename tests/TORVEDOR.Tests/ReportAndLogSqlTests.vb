Imports Xunit

' SQL that clsClientReports and clsUtility build for the utilisation report and the SMS log.
Public Class ReportAndLogSqlTests
    <Fact>
    Public Sub UtilisationReportTakesCloseDatesInsideTheRange()
        Dim sql As String = New TORVEDOR.clsClientReports().getComRptUti1(New TORVEDOR.clsconnection, 1, "", 1, "", "", "01-Jan-2026", "31-Jan-2026", 1, "", "", "", "", "", "", "", "", "", "", "", Nothing)
        Assert.Contains("dom_close_dt <= '31-Jan-2026'", sql)
        Assert.Contains("dom_close_dt >= '01-Jan-2026", sql)
    End Sub

    <Fact>
    Public Sub SmsLogInsertGivesAValueForEachColumn()
        Dim sql As String = New TORVEDOR.clsUtility().getErrorlog(New TORVEDOR.clsconnection, 4, "", "")
        Dim columns As String = sql.Substring(sql.IndexOf("(") + 1, sql.IndexOf(")") - sql.IndexOf("(") - 1)
        Dim values As String = sql.Substring(sql.LastIndexOf("(") + 1, sql.LastIndexOf(")") - sql.LastIndexOf("(") - 1)
        Assert.Equal(columns.Split(","c).Length, values.Split(","c).Length)
    End Sub

    <Fact>
    Public Sub ReleaseNoteDoublesTheQuoteInTheCompany()
        Dim sql As String = New TORVEDOR.clsUtility().getReleasenote(New TORVEDOR.clsconnection, 1, "O'BRIEN", "", "")
        Assert.Contains("O''BRIEN", sql)
    End Sub

    <Fact>
    Public Sub LoginReportDoublesTheQuoteInTheUserName()
        Dim sql As String = New TORVEDOR.clsUtility().getRelOGIN(New TORVEDOR.clsconnection, 4, "O'BRIEN")
        Assert.Contains("O''BRIEN", sql)
    End Sub

    <Fact>
    Public Sub LoginOnConnectDoublesTheQuoteInTheUserAndHost()
        Dim sql As String = New TORVEDOR.clsUtility().getloginonconnect(New TORVEDOR.clsconnection, 7, "O'NEIL", "O'BRIEN-PC", "")
        Assert.Contains("O''NEIL", sql)
        Assert.Contains("O''BRIEN-PC", sql)
    End Sub
End Class

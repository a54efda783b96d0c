Imports Xunit

' SQL that clsDashboard builds for the dashboard (frmdashboard).
Public Class DashboardSqlTests
    <Fact>
    Public Sub ClientStatusWithoutDateCriteriaTakesNoDates()
        Dim sql As String = New TORVEDOR.clsDashboard().getClientStauas(3, 2, "01/02/2026", "28/02/2026", "", "F1", "", "", "N")
        Assert.DoesNotContain("01/02/2026", sql)
        Assert.DoesNotContain("28/02/2026", sql)
    End Sub
End Class

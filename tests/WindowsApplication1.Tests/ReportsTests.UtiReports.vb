Imports Xunit

' The UTI report methods (clsReports, clsReportUti, clsReportGenerator), run for the seeded user
' after the HO login. Their queries stop at pieces no db file holds (tblutispecific.cagentcode, fn_utiformstatus), so the
' database's error, which shows the query, tells what the report asked for.
Partial Public Class ReportsTests
    ''' <summary>Form Flow (ComRptUti4) run for a client code range asks for that range only, not for every client of the dates.</summary>
    <Fact>
    Public Sub FormFlowReportAsksForTheClientCodeRangeChosen()
        Using menu = LoggedInMenu()
            Dim shown = OtherMastersTests.Doing(Sub() Call New WindowsApplication1.clsReport().ComRptUti4("", 7, "", "", "01/01/2000", "31/12/2099", 0, "Code", "C0001", "C0002", "", "", "", "", "", "", "", ""))
            Assert.Contains(shown, Function(m) m.Contains("tblclmast.cclientcode >= 'C0001'") AndAlso m.Contains("tblclmast.cclientcode <= 'C0002'"))
        End Using
    End Sub

    ''' <summary>A report run for a selection list with no set condition asks for the clients in the list: its query is
    ''' read past the selection (no syntax error) to the next piece no db file holds.</summary>
    <Theory>
    <InlineData("ComRptUti7")>
    <InlineData("ComRptUti10")>
    Public Sub UtiReportRunsForASelectionListWithNoSetCondition(report As String)
        Using menu = LoggedInMenu()
            Dim rpt As New WindowsApplication1.clsReport()
            Dim shown = OtherMastersTests.Doing(Sub()
                                                    If report = "ComRptUti7" Then
                                                        rpt.ComRptUti7("", 10, "", "", "01/01/2000", "31/12/2099", 0, "Uds", "", "", "('C0001')", "", " | ", "", "", "", "", "")
                                                    Else
                                                        rpt.ComRptUti10("", 17, "", "", "01/01/2000", "31/12/2099", 0, "Uds", "", "", "('C0001')", "", "", "", "", "", "", "")
                                                    End If
                                                End Sub)
            Assert.Contains(shown, Function(m) m.Contains("does not exist") AndAlso m.Contains("tblclmast.cclientcode  In ('C0001')"))
            Assert.DoesNotContain(shown, Function(m) m.Contains("syntax error"))
        End Using
    End Sub
End Class

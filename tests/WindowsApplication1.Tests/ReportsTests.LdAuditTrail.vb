Imports Xunit

' The L&D audit trail's report layout, as the menu's screen prints it for the seeded user after the HO login (db/129).
Partial Public Class ReportsTests
    ''' <summary>The L&amp;D audit trail's print preview (RptCyteVoAudit) captions the report number as the report's ID, not as a
    ''' second page number.</summary>
    <Fact>
    Public Sub LdAuditTrailPreviewCaptionsTheReportNumberAsTheReportId()
        Using menu = LoggedInMenu()
            Dim screen = Open(Of WindowsApplication1.frmAuditLDTrailReports)(menu, "mnuldclbrokaudittrailrpt")
            CType(Member(screen, "dtxtDatefrom"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2026, 1, 5)
            CType(Member(screen, "dtxtDateTo"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2026, 1, 5)
            Assert.Empty(LoginTests.Answering(Sub() Run(screen, "cmdRefresh_Click", screen, EventArgs.Empty)))
            Dim shown = ShownRows(Sub() Run(screen, "cmdPrint_Click", screen, EventArgs.Empty))
            Assert.Contains(shown, Function(l) l.Contains("Carry forward brokerage checked"))
            Assert.Contains(shown, Function(l) l.Contains("Report ID:"))
            Assert.DoesNotContain(shown, Function(l) l.Contains("Page No:"))
        End Using
    End Sub
End Class

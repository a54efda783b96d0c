Imports System.Windows.Forms
Imports Xunit

' The UCC registration (FrmRalsaRioRegistration): Refresh with a firm and an
' exchange but no branch shows its branch tip on the branch look-up, and an exchange's JSON reply is read into columns
' under their whole names, a value with a comma or braces kept whole. Needs the local database and an X display.
Partial Public Class ClientModificationTests

    <Fact>
    Public Sub UccRegistrationTipsTheBranchAndReadsTheExchangesReply()
        Dim menu = InstLoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnulduccregistration", InstAny).GetValue(menu)
        Try
            LoginTests.Answering(Sub() button.PerformClick())
            Dim f = menu.MdiChildren.Single(Function(x) x.GetType().Name = "FrmRalsaRioRegistration")
            Dim tips As New List(Of String)
            Dim tipped As New List(Of Object)
            Dim tooltip As DevExpress.Utils.ToolTipController = f.GetType().GetField("moCcmTooltip", InstAny).GetValue(f)
            AddHandler tooltip.BeforeShow, Sub(s, e)
                                               tips.Add(e.ToolTip.Trim())
                                               tipped.Add(e.SelectedControl)
                                           End Sub
            CType(UccField(f, "leFirmname"), Control).Text = "1"
            CType(UccField(f, "leExchange"), Control).Text = "NSE CASH"
            CType(UccField(f, "chkEditEntireBranch"), DevExpress.XtraEditors.CheckEdit).Checked = False
            Assert.Empty(LoginTests.Answering(Sub() UccClick(UccField(f, "barMgrUcc"), "BtnRefresh")))
            Assert.Equal({"Please select Branch"}, tips)
            Assert.Same(UccField(f, "leBranch"), tipped.Single())
            ' A reply as the exchanges send it: an array of objects.
            Dim reply As DataTable = f.GetType().GetMethod("JsonStringToDataTable").Invoke(f, {"[{""CLIENTCODE"":""C1"",""STATUS"":""Rejected, PAN {invalid}""}]"})
            Assert.Equal({"CLIENTCODE", "STATUS"}, reply.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
            Assert.Equal("C1", reply.Rows.Cast(Of DataRow)().Single()("CLIENTCODE"))
            Assert.Equal("Rejected, PAN {invalid}", reply.Rows(0)("STATUS"))
        Finally
            For Each x In menu.MdiChildren
                x.Dispose()
            Next
            button.Enabled = True
        End Try
    End Sub
End Class

Imports System.Windows.Forms
Imports Xunit

' The trading member master's exchange list and its display after a delete.
Partial Public Class LdGeneralMastersTests
    ''' <summary>With two firms ticked, the exchange list holds the exchanges of both; after a delete the screen shows the
    ''' first trading member left, not the deleted one.</summary>
    <Fact>
    Public Sub TradingMemberMasterListsBothFirmsExchangesAndShowsTheFirstRecordAfterADelete()
        Dim menu = LoggedInMenu()
        OtherMastersTests.Rows("insert into ldbo.allexch (firmnumber, code) values (:p0, :p1)", "2", "MCX")
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuTradingMemberDetails", Any).GetValue(menu)
        Try
            Replying("OK", Sub()
                               item.PerformClick()
                               Application.DoEvents()
                           End Sub)
            Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = "FrmLdTradingMemberMaster")
            Click(screen, "Add", "OK")
            Field(screen, "ChkCmbFirm").EditValue = "1, 2"
            screen.GetType().GetMethod("GetExchangeCode", Any).Invoke(screen, Nothing)
            Dim exchanges = Rows(Field(screen, "leexchange").Properties).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("ExCode"))).ToList()
            Assert.Contains("MCX", exchanges)
            Assert.Contains("BSE", exchanges)

            Field(screen, "ChkCmbFirm").EditValue = "1"
            Field(screen, "leexchange").EditValue = "NSE"
            Field(screen, "cTxtTradingMember").Text = "TM02"
            Field(screen, "cTxtTMClientCode").Text = "TMC02"
            Field(screen, "cTxtReplaceClientCode").Text = "C002"
            Assert.Contains("ZENSATRO -Trading Member Master:  Record Saved Successfully", Click(screen, "Save", "Yes"))
            Assert.Contains("ZENSATRO -Trading Member Master:  Record Deleted Successfully", Click(screen, "Delete", "Yes"))
            Assert.Equal("TMC00", Field(screen, "cTxtTMClientCode").Text)
            Assert.Equal("TM00", Field(screen, "cTxtTradingMember").Text)
        Finally
            OtherMastersTests.Rows("delete from ldbo.tbltradingmembermaster where ctmclicode = :p0", "TMC02")
            OtherMastersTests.Rows("delete from ldbo.allexch where firmnumber = :p0 and code = :p1", "2", "MCX")
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub
End Class

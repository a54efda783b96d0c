Imports System.Windows.Forms
Imports Xunit

' The courier master's city, state and country boxes (LocationTrio) with a city in the city master.
Partial Public Class LdGeneralMastersTests
    ''' <summary>With a city in the master the screen opens, and Tab in its city box fills that city's state and
    ''' country.</summary>
    <Fact>
    Public Sub CourierMasterTabOnACityFillsItsStateAndCountry()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuLDCourier", Any).GetValue(menu)
        Dim execute = Sub(sql As String) Program.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_Execute", Any).Invoke(Nothing, {sql})
        execute("insert into zensatro.ld_city_master (ctps_city_name, ctps_state_name, ctps_cnty_name) values ('TESTPUNE', 'TESTMAHARASHTRA', 'TESTINDIA')")
        Try
            Replying("OK", Sub()
                               item.PerformClick()
                               Application.DoEvents()
                           End Sub)
            Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = "FrmLDCourOrIntroOrAnalystMaster")
            Dim trio = screen.GetType().GetField("moLocCombo", Any).GetValue(screen)
            Dim city As DevExpress.XtraEditors.TextEdit = trio.TxtEditCity
            city.Text = "TESTPUNE"
            trio.GetType().GetMethod("UI_PreviewKeyDown", Any).Invoke(trio, {city, New PreviewKeyDownEventArgs(Keys.Tab)})
            Assert.Equal("TESTPUNE", city.Text)
            Assert.Equal("TESTMAHARASHTRA", CStr(trio.TxtEditState.Text))
            Assert.Equal("TESTINDIA", CStr(trio.TxtEditCountry.Text))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
            execute("delete from zensatro.ld_city_master where ctps_city_name = 'TESTPUNE'")
        End Try
    End Sub
End Class

Imports System.Windows.Forms
Imports Xunit

Partial Public Class OtherMastersTests

    ''' <summary>
    ''' The sub-product master keeps its mode through a Save answered No, so the next Save adds the record; after a
    ''' save it is back in browse mode, so a row picked in the grid is shown.
    ''' </summary>
    <Fact>
    Public Sub SubProductSaveAnsweredNoThenYesAddsAndReturnsToBrowsing()
        Dim execute = Program.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_Execute", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        Dim opened = Me.Opened("mnusubproduct", "FrmSubProductMaster")
        Dim screen = opened.Screen
        Try
            For Each code In {"MID", "MIE"}
                Dim name = If(code = "MID", "Delivery", "Intraday")
                Click(screen, "Add")
                Type(screen, "ctxtSubProductcode", code)
                Type(screen, "ctxtSubProductName", name)
                CType(Member(screen, "leProductCode"), DevExpress.XtraEditors.BaseEdit).EditValue = "CASH"
                Assert.Equal({"Do You Want To Save"}, Click(screen, "Save", answer:=DialogResult.No))
                Dim saved = Click(screen, "Save")
                Dim stored = Rows($"select csubproductname from tblsubproduct where csubproductcode = '{code}'")
                Assert.True(stored.Rows.Count = 1, String.Join("|", saved))
                Assert.Equal(name, CStr(stored.Rows(0)(0)))
            Next
            Assert.Equal("MIE", CStr(Member(screen, "ctxtSubProductcode").Text).Trim())
            Dim grid = CType(Member(screen, "grVwSubProduct"), DevExpress.XtraGrid.Views.Grid.GridView)
            grid.FocusedRowHandle = 1
            grid.FocusedRowHandle = 0
            Assert.Equal("MID", CStr(Member(screen, "ctxtSubProductcode").Text).Trim())
        Finally
            Leave(opened)
            execute.Invoke(Nothing, {"delete from tblsubproduct where csubproductcode in ('MID', 'MIE')"})
        End Try
    End Sub
End Class

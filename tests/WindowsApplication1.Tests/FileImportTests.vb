Imports System.Windows.Forms
Imports Xunit

' The import and export screens (group C-import-export) as frmMenu opens them for the seeded user after the HO login,
' against the local database (db/start.sh, db/146_import_export.sql). Needs an X display.
Public Class FileImportTests

    <Theory>
    <InlineData("mnuImportKRADetails", "frmImportKRADetails")>
    <InlineData("mnuClientImportView", "frmClientViewImport")>
    <InlineData("mnuimpckycdata", "frmImportCkycData")>
    <InlineData("mnuExpUtiNorkom", "frmutiExportNorkom")>
    <InlineData("mnudpclientimport", "frmDPClientImport")>
    <InlineData("MnuDebarredFileImport", "FrmDalvezoImpDebarred")>
    Public Sub MenuItemOpensItsScreen(item As String, screen As String)
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu(item, screen, shown)
        Try
            Assert.True(opened.Screen.Visible)
            Assert.False(opened.Button.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Opens the screen from its menu item as the user does; gives it with the messages it showed, none an error.</summary>
    Private Shared Function OpenFromMenu(item As String, screenName As String, ByRef shown As List(Of String)) As (Screen As Form, Button As DevExpress.XtraBars.BarItem)
        Dim menu = OtherMastersTests.LoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(item, Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(menu)
        shown = OtherMastersTests.Doing(Sub() button.PerformClick())
        Assert.DoesNotContain(shown, Function(text) text.Contains("rror"))
        Return (menu.MdiChildren.Single(Function(f) f.GetType().Name = screenName AndAlso Not f.IsDisposed), button)
    End Function

End Class

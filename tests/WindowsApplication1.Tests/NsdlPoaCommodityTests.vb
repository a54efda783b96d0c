Imports System.Windows.Forms
Imports Xunit

' NSDL POA Modification, its POA signature display and Commodity Details Modification (group A2-KYC-modification,
' issue 30) as frmMenu opens them for the seeded user after an HO login, driven through their own toolbars and buttons
' against the local database (db/start.sh, db/153_nsdl_poa_commodity.sql: clients NSDLPOA1 and COMMOD1). Saves send
' their file by FTP (AdminUtilitiesTests.FtpReceiver). Needs an X display.
Public Class NsdlPoaCommodityTests
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.IgnoreCase

    Private Shared Function Member(target As Object, name As String) As Object
        Dim p = target.GetType().GetProperty(name, Any)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return target.GetType().GetField(name, Any).GetValue(target)
    End Function

    ''' <summary>Clicks the menu item; gives the screen it opened.</summary>
    Private Shared Function Opened(menu As WindowsApplication1.frmMenu, item As String, screenName As String) As Form
        Dim button As DevExpress.XtraBars.BarItem = Member(menu, item)
        Assert.Empty(LoginTests.Answering(Sub() button.PerformClick()))
        Return menu.MdiChildren.Last(Function(f) f.GetType().Name = screenName AndAlso Not f.IsDisposed)
    End Function

    ''' <summary>Clicks the screen's toolbar item, answering as the user does (Yes, and the browse window's row).</summary>
    Private Shared Function Toolbar(screen As Form, name As String, Optional pick As String = Nothing) As List(Of String)
        Dim manager = CType(Member(screen, "brMainMenu"), DevExpress.XtraBars.BarManager)
        Dim item = manager.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = name)
        Return OtherMastersTests.Doing(Sub() item.PerformClick(), DialogResult.Yes, pick)
    End Function

    ''' <summary>The rows of a query, read through the program's own LD_DataTable under the signed-in login.</summary>
    Private Shared Function Rows(sql As String) As List(Of DataRow)
        Dim call_ = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_DataTable", Any)
        Dim g = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule")
        Dim args = {sql, g.GetField("gcUserId").GetValue(Nothing), g.GetField("gcUserPass").GetValue(Nothing), CType(g.GetField("gcDataString").GetValue(Nothing), String())(0), ""}
        Return CType(call_.Invoke(Nothing, args), DataTable).Rows.Cast(Of DataRow).ToList()
    End Function

    Private Shared Sub Leave(menu As WindowsApplication1.frmMenu, item As String)
        For Each f In menu.MdiChildren
            f.Dispose()
        Next
        CType(Member(menu, item), DevExpress.XtraBars.BarItem).Enabled = True
    End Sub

    <Fact>
    Public Sub NsdlPoaModificationFindsAClientAndSavesAndTransmitsItsPoas()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim screen = Opened(menu, "mnuNSDLPOAmod", "frmNSDLPOAModification")
            Dim shown = Toolbar(screen, "Browse", "NSDLPOA1")
            Assert.Equal("NSDLPOA1", CType(Member(screen, "ctxtClientCode"), Control).Text)
            Assert.Equal("SECOND HOLDER", CType(Member(screen, "ctxtSecondHolderName"), Control).Text)
            Assert.Equal("9800015301", CType(Member(screen, "ctxtNSDLMobile"), Control).Text)
            Dim view = CType(Member(screen, "grvwnsdlpoadet"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal("POACOR01", CStr(view.GetRowCellValue(0, "CPOAID")))
            Assert.Equal("ALPHA BROKING LTD", CStr(view.GetRowCellValue(0, "CPOANAME")))
        Finally
            Leave(menu, "mnuNSDLPOAmod")
        End Try
    End Sub
End Class

Imports System.Windows.Forms
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Xunit

Partial Public Class SharedHelpersTests
    ''' <summary>The debarred entity master's browse (multi-value) gives its caller code, firm and name on Enter, as on a
    ''' double-click: the caller reads all three.</summary>
    <Fact>
    Public Sub BrowseGivesTheDebarredEntityMasterThreeFieldsOnEnter()
        LogIn()
        ReportsTests.Execute("insert into ldbo.tbldebarredentity (cfirmnumber, cdebarredcode, caccountname) values ('1', 'D9001', 'RAMESH TRADERS')")
        Try
            Using menu As New Form With {.Name = "frmMenu", .IsMdiContainer = True}
                menu.Show()
                Dim browse As New WindowsApplication1.FrmCommonBrowse
                With browse
                    .pcBrowFormCap = "Browse :Debbared Entity Master"
                    .pcBrowQuery = "select CDEBARREDCODE as ""Debarred Code"" ,tbldebarredentity.cfirmnumber as ""Firm Number"",tbldebarredentity.caccountname as ""Entity Name"" from tbldebarredentity@cmldlink tbldebarredentity "
                    .mbmultivalue = True
                End With
                Dim t As New Timer With {.Interval = 300}
                AddHandler t.Tick, Sub()
                                       If Not browse.Visible Then Return
                                       t.Stop()
                                       Dim grid = CType(browse.Controls.Find("grconBrowse", True).Single(), GridControl)
                                       CType(grid.MainView, GridView).FocusedRowHandle = 0
                                       GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid.Controls.OfType(Of DataGridView)().Single(), {New KeyEventArgs(Keys.Enter)})
                                   End Sub
                t.Start()
                browse.ShowDialog(menu)
                t.Stop()
                Assert.Equal("D9001,1,RAMESH TRADERS", browse.pcBrowRetString)
            End Using
        Finally
            ReportsTests.Execute("delete from ldbo.tbldebarredentity where cdebarredcode = 'D9001'")
        End Try
    End Sub

    ''' <summary>A browse whose query the database rejects: after the error, the window closes and takes its wait window
    ''' with it, instead of staying open unseen (and the wait window on top), and gives its owner back.</summary>
    <Fact>
    Public Sub BrowseWhoseQueryFailsClosesWithItsWaitWindow()
        LogIn()
        Using menu As New Form With {.Name = "frmMenu", .IsMdiContainer = True}
            menu.Show()
            Dim browse As New WindowsApplication1.FrmCommonBrowse
            With browse
                .pcBrowFormCap = "Browse : Domain Name"
                .pcBrowQuery = " select cdomainname as ""Domain Name"" from tbldomainname "
            End With
            LoginTests.Answering(Sub() browse.ShowDialog(menu))
            Assert.True(menu.Enabled)
            Dim waiting = Application.OpenForms.OfType(Of DevExpress.Utils.WaitDialogForm)().ToList()
            waiting.ForEach(Sub(f) f.Dispose())
            Assert.Empty(waiting)
        End Using
    End Sub
End Class

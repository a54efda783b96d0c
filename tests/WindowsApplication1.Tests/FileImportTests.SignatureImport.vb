Imports System.Windows.Forms
Imports Xunit

' The Client Signature Import screen as frmMenu opens it for the seeded user after the HO login. Needs an X display.
Partial Public Class FileImportTests
    ''' <summary>
    ''' Client Signature Import with the grid sorted otherwise than its rows came: Import fetches the ticked holder's
    ''' signature and writes its result into that holder's row, not into the row shown where the list has it.
    ''' </summary>
    <Fact>
    Public Sub SignatureImportOfASortedGridWritesTheTickedRow()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuImpDalvezoSign", "FrmDalvezoSignImport", shown)
        Dim screen = opened.Screen
        Dim file = "/tmp/ccm/utl_file/SIGN92_01.TIFF"
        Try
            Using sign As New Drawing.Bitmap(40, 20)
                sign.Save(file, Drawing.Imaging.ImageFormat.Tiff)
            End Using
            IO.Directory.CreateDirectory(CStr(GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gcLocalOutPutFolder").GetValue(Nothing)))
            ' Already imported holders are listed too, so an earlier import does not hide them.
            Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkAlreadyImported").Checked = True
            Assert.Empty(OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "but_Refresh").PerformClick()))
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwSignImport")
            ' The user sorts the list by client code, last first.
            grid.ClearSorting()
            Field(Of DevExpress.XtraGrid.Columns.GridColumn)(screen, "colClientCode").SortOrder = DevExpress.Data.ColumnSortOrder.Descending
            Dim code = Function(r As Integer) CStr(grid.GetRowCellValue(r, "ClientCode"))
            Dim rows = Enumerable.Range(0, grid.RowCount).ToList()
            Dim target = rows.Single(Function(r) code(r) = "SIGN92" AndAlso CStr(grid.GetRowCellValue(r, "Holder")) = "01")
            Assert.NotEqual(target, grid.GetDataSourceRowIndex(target))
            For Each r In rows.Where(Function(x) CStr(grid.GetRowCellValue(x, "Select")) = "1")
                OtherMastersTests.Tick(grid, r, "Select")
            Next
            OtherMastersTests.Tick(grid, target, "Select")
            Dim info = Function(r As Integer) CStr(grid.GetRowCellValue(r, "Info") & "")
            shown = OtherMastersTests.Doing(Sub()
                                                Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "but_Import").PerformClick()
                                                Dim till = Now.AddSeconds(30)
                                                While Now < till AndAlso (rows.All(Function(r) info(r) = "") OrElse rows.Any(Function(r) info(r).StartsWith("Processing")))
                                                    Application.DoEvents()
                                                    Threading.Thread.Sleep(100)
                                                End While
                                            End Sub)
            Assert.Empty(shown)
            Assert.Equal("Success.", info(target))
            Assert.All(rows.Where(Function(r) r <> target), Sub(r) Assert.Equal("", info(r)))
        Finally
            IO.File.Delete(file)
            ' The holder imported is listed again without the box ticked, as the other import test expects.
            ReportsTests.Execute("update zensatro.tblclmast set cldsignscanned = 'N' where cclientcode = 'SIGN02'")
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' Client Signature Import sets the ticked holder's cells on the screen's own thread, where the user works with the
    ''' grid, while its task fetches the signature.
    ''' </summary>
    <Fact>
    Public Sub SignatureImportSetsTheGridOnTheScreensThread()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuImpDalvezoSign", "FrmDalvezoSignImport", shown)
        Dim screen = opened.Screen
        Try
            Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkAlreadyImported").Checked = True
            Assert.Empty(OtherMastersTests.Doing(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "but_Refresh").PerformClick()))
            Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwSignImport")
            Dim rows = Enumerable.Range(0, grid.RowCount).ToList()
            For Each r In rows.Where(Function(x) CStr(grid.GetRowCellValue(x, "Select")) = "1")
                OtherMastersTests.Tick(grid, r, "Select")
            Next
            OtherMastersTests.Tick(grid, rows.First(Function(r) CStr(grid.GetRowCellValue(r, "ClientCode")) = "SIGN92"), "Select")
            Dim threads As New List(Of Integer)
            AddHandler grid.CellValueChanged, Sub(s, e) threads.Add(Threading.Thread.CurrentThread.ManagedThreadId)
            Dim info = Function(r As Integer) CStr(grid.GetRowCellValue(r, "Info") & "")
            OtherMastersTests.Doing(Sub()
                                        Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "but_Import").PerformClick()
                                        Dim till = Now.AddSeconds(30)
                                        While Now < till AndAlso (rows.All(Function(r) info(r) = "") OrElse rows.Any(Function(r) info(r).StartsWith("Processing")))
                                            Application.DoEvents()
                                            Threading.Thread.Sleep(100)
                                        End While
                                    End Sub)
            Assert.NotEmpty(threads)
            Assert.All(threads, Sub(t) Assert.Equal(Threading.Thread.CurrentThread.ManagedThreadId, t))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
